Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_KOPF_SELRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACLKURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ACLKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsACLLANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ACLLANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetACLLANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ACLLANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERSKURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.USERSKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERSKURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.USERSKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERS_ANDKURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.USERS_ANDKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERS_ANDKURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.USERS_ANDKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUMNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.DATUMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUMNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.DATUMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_ANDERUNGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.DATUM_ANDERUNGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_ANDERUNGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.DATUM_ANDERUNGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_USERSNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ID_USERSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_USERSNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ID_USERSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_USERS_ANDERUNGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ID_USERS_ANDERUNGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_USERS_ANDERUNGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ID_USERS_ANDERUNGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_DATUM_FREIGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_DATUM_FREIGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_DATUM_FREIGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_DATUM_FREIGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_USERS_FREIGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_USERS_FREIGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_USERS_FREIGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_USERS_FREIGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERS_FREIGKURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.USERS_FREIGKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERS_FREIGKURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.USERS_FREIGKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_DATUM_GESPNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_DATUM_GESPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_DATUM_GESPNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_DATUM_GESPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_USERS_GESPNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_USERS_GESPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_USERS_GESPNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_USERS_GESPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERS_GESPKURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.USERS_GESPKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERS_GESPKURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.USERS_GESPKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_DUNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.DATUM_DUColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_DUNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.DATUM_DUColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_HABNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.DATUM_HABColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_HABNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.DATUM_HABColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_FWJNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ID_T_FWJColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_FWJNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ID_T_FWJColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_FWJKURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_FWJKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_FWJKURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_FWJKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_FWJLANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_FWJLANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_FWJLANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_FWJLANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsBEMERKUNG_INTERNNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.BEMERKUNG_INTERNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetBEMERKUNG_INTERNNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.BEMERKUNG_INTERNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID1Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ID1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID1Null()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ID1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_ADR_WBNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_ADR_WBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_ADR_WBNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_ADR_WBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsADRNUMMERNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ADRNUMMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetADRNUMMERNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ADRNUMMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsADRKURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.ADRKURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetADRKURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.ADRKURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_BEMERKUNGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_BEMERKUNGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_BEMERKUNGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_BEMERKUNGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_T_ZUGANGSARTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_ZUGANGSARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_T_ZUGANGSARTNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_ZUGANGSARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ZUGANGSART_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_ZUGANGSART_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ZUGANGSART_KURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ZUGANGSART_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ZUGANGSART_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_ZUGANGSART_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ZUGANGSART_LANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_ZUGANGSART_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_T_LIEFERART_VKNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_LIEFERART_VKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_T_LIEFERART_VKNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_LIEFERART_VKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LIEFERART_VK_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_VK_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LIEFERART_VK_KURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_VK_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LIEFERART_VK_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_VK_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LIEFERART_VK_LANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_VK_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_T_LIEFERART_EKNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_LIEFERART_EKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_T_LIEFERART_EKNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_LIEFERART_EKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LIEFERART_EK_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_EK_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LIEFERART_EK_KURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_EK_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_LIEFERART_EK_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_EK_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_LIEFERART_EK_LANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_LIEFERART_EK_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_T_EINSCHLAGSARTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_EINSCHLAGSARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_T_EINSCHLAGSARTNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_EINSCHLAGSARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_EINSCHLAGSART_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_EINSCHLAGSART_KURZColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_EINSCHLAGSART_KURZNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_EINSCHLAGSART_KURZColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_EINSCHLAGSART_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.T_EINSCHLAGSART_LANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_EINSCHLAGSART_LANGNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.T_EINSCHLAGSART_LANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHK_DEF_ID_T_RUECKEARTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_RUECKEARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHK_DEF_ID_T_RUECKEARTNull()
            Me(Me.tableudp_REP_HAB_KOPF_SEL.HK_DEF_ID_T_RUECKEARTColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
