Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    Partial Public Class udp_REP_HAB_LOS_KOPF_SELRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_EINSCHLAGSART_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_EINSCHLAGSART_LANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_EINSCHLAGSART_LANGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_EINSCHLAGSART_LANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RUECKEART_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_RUECKEART_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RUECKEART_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_RUECKEART_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_RUECKEART_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_RUECKEART_LANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_RUECKEART_LANGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_RUECKEART_LANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ABFUHR_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ABFUHR_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ABFUHR_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ABFUHR_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_ABFUHR_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ABFUHR_LANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_ABFUHR_LANGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_ABFUHR_LANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_PROJEKT_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_PROJEKT_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_PROJEKT_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_PROJEKT_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_PROJEKT_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_PROJEKT_LANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_PROJEKT_LANGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_PROJEKT_LANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_OBJEKT_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_OBJEKT_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_OBJEKT_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_OBJEKT_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsT_OBJEKT_LANGNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_OBJEKT_LANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetT_OBJEKT_LANGNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.T_OBJEKT_LANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_HAB_KOPFNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_HAB_KOPFColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_HAB_KOPFNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_HAB_KOPFColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsLOSNRNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.LOSNRColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetLOSNRNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.LOSNRColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_LOSNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_LOSColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_LOSNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_LOSColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_ADR_WBNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_ADR_WBColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_ADR_WBNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_ADR_WBColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsADR_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ADR_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetADR_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ADR_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsADR_NUMMERNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ADR_NUMMERColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetADR_NUMMERNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ADR_NUMMERColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSUM_HAB_KUBATURNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.SUM_HAB_KUBATURColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSUM_HAB_KUBATURNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.SUM_HAB_KUBATURColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSUM_HAB_STKNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.SUM_HAB_STKColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSUM_HAB_STKNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.SUM_HAB_STKColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_ZUGANGSARTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_ZUGANGSARTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_ZUGANGSARTNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_ZUGANGSARTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_LIEFERART_VKNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_LIEFERART_VKColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_LIEFERART_VKNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_LIEFERART_VKColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_LIEFERART_EKNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_LIEFERART_EKColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_LIEFERART_EKNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_LIEFERART_EKColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_EINSCHLAGSARTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_EINSCHLAGSARTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_EINSCHLAGSARTNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_EINSCHLAGSARTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_RUECKEARTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_RUECKEARTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_RUECKEARTNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_RUECKEARTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_ABFUHRNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_ABFUHRColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_ABFUHRNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_ABFUHRColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsLAGERORTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.LAGERORTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetLAGERORTNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.LAGERORTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_PROJEKTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_PROJEKTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_PROJEKTNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_PROJEKTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_T_OBJEKTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_OBJEKTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_T_OBJEKTNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_T_OBJEKTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_FREIGABENull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_FREIGABEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_FREIGABENull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_FREIGABEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERS_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERS_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERS_AND_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_AND_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERS_AND_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_AND_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_USERS_FREIGABENull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_FREIGABEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_USERS_FREIGABENull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_FREIGABEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERS_FREIG_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_FREIG_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERS_FREIG_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_FREIG_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDATUM_GESPERRTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_GESPERRTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDATUM_GESPERRTNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.DATUM_GESPERRTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsID_USERS_GESPERRTNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_GESPERRTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetID_USERS_GESPERRTNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_USERS_GESPERRTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsUSERS_GESP_KURZNull() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_GESP_KURZColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetUSERS_GESP_KURZNull()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.USERS_GESP_KURZColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSTK_HABART1Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSTK_HABART1Null()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsKUB_HABART1Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetKUB_HABART1Null()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSTK_HABART2Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSTK_HABART2Null()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsKUB_HABART2Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetKUB_HABART2Null()
            Me(Me.tableudp_REP_HAB_LOS_KOPF_SEL.KUB_HABART2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSTK_HABART3Null() As Boolean
            Return Me.IsNull(Me.tableudp_REP_HAB_LOS_KOPF_SEL.STK_HABART3Column)
        End Function

    End Class

End Class
