Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class udp_REP_HAB_LOS_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_LOS_KOPF_SELRow)

        Private columnID As Global.System.Data.DataColumn

        Private columnDATUM As Global.System.Data.DataColumn

        Private columnDATUM_ANDERUNG As Global.System.Data.DataColumn

        Private columnID_USERS As Global.System.Data.DataColumn

        Private columnID_USERS_ANDERUNG As Global.System.Data.DataColumn

        Private columnT_ZUGANGSART_KURZ As Global.System.Data.DataColumn

        Private columnT_ZUGANGSART_LANG As Global.System.Data.DataColumn

        Private columnT_LIEFERART_VK_KURZ As Global.System.Data.DataColumn

        Private columnT_LIEFERART_VK_LANG As Global.System.Data.DataColumn

        Private columnT_LIEFERART_EK_KURZ As Global.System.Data.DataColumn

        Private columnT_LIEFERART_EK_LANG As Global.System.Data.DataColumn

        Private columnT_EINSCHLAGSART_KURZ As Global.System.Data.DataColumn

        Private columnT_EINSCHLAGSART_LANG As Global.System.Data.DataColumn

        Private columnT_RUECKEART_KURZ As Global.System.Data.DataColumn

        Private columnT_RUECKEART_LANG As Global.System.Data.DataColumn

        Private columnT_ABFUHR_KURZ As Global.System.Data.DataColumn

        Private columnT_ABFUHR_LANG As Global.System.Data.DataColumn

        Private columnT_PROJEKT_KURZ As Global.System.Data.DataColumn

        Private columnT_PROJEKT_LANG As Global.System.Data.DataColumn

        Private columnT_OBJEKT_KURZ As Global.System.Data.DataColumn

        Private columnT_OBJEKT_LANG As Global.System.Data.DataColumn

        Private columnID_HAB_KOPF As Global.System.Data.DataColumn

        Private columnLOSNR As Global.System.Data.DataColumn

        Private columnDATUM_LOS As Global.System.Data.DataColumn

        Private columnID_ADR_WB As Global.System.Data.DataColumn

        Private columnADR_KURZ As Global.System.Data.DataColumn

        Private columnADR_NUMMER As Global.System.Data.DataColumn

        Private columnSUM_HAB_KUBATUR As Global.System.Data.DataColumn

        Private columnSUM_HAB_STK As Global.System.Data.DataColumn

        Private columnID_T_ZUGANGSART As Global.System.Data.DataColumn

        Private columnID_T_LIEFERART_VK As Global.System.Data.DataColumn

        Private columnID_T_LIEFERART_EK As Global.System.Data.DataColumn

        Private columnID_T_EINSCHLAGSART As Global.System.Data.DataColumn

        Private columnID_T_RUECKEART As Global.System.Data.DataColumn

        Private columnID_T_ABFUHR As Global.System.Data.DataColumn

        Private columnLAGERORT As Global.System.Data.DataColumn

        Private columnID_T_PROJEKT As Global.System.Data.DataColumn

        Private columnID_T_OBJEKT As Global.System.Data.DataColumn

        Private columnDATUM_FREIGABE As Global.System.Data.DataColumn

        Private columnUSERS_KURZ As Global.System.Data.DataColumn

        Private columnUSERS_AND_KURZ As Global.System.Data.DataColumn

        Private columnID_USERS_FREIGABE As Global.System.Data.DataColumn

        Private columnUSERS_FREIG_KURZ As Global.System.Data.DataColumn

        Private columnDATUM_GESPERRT As Global.System.Data.DataColumn

        Private columnID_USERS_GESPERRT As Global.System.Data.DataColumn

        Private columnUSERS_GESP_KURZ As Global.System.Data.DataColumn

        Private columnSTK_HABART1 As Global.System.Data.DataColumn

        Private columnKUB_HABART1 As Global.System.Data.DataColumn

        Private columnSTK_HABART2 As Global.System.Data.DataColumn

        Private columnKUB_HABART2 As Global.System.Data.DataColumn

        Private columnSTK_HABART3 As Global.System.Data.DataColumn

        Private columnKUB_HABART3 As Global.System.Data.DataColumn

        Private columnSTK_HABART4 As Global.System.Data.DataColumn

        Private columnKUB_HABART4 As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "udp_REP_HAB_LOS_KOPF_SEL"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUM_ANDERUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_ANDERUNG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_USERSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_USERS
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_USERS_ANDERUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_USERS_ANDERUNG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ZUGANGSART_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ZUGANGSART_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ZUGANGSART_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ZUGANGSART_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_LIEFERART_VK_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LIEFERART_VK_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_LIEFERART_VK_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LIEFERART_VK_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_LIEFERART_EK_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LIEFERART_EK_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_LIEFERART_EK_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LIEFERART_EK_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_EINSCHLAGSART_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_EINSCHLAGSART_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_EINSCHLAGSART_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_EINSCHLAGSART_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_RUECKEART_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_RUECKEART_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_RUECKEART_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_RUECKEART_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ABFUHR_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ABFUHR_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ABFUHR_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ABFUHR_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_PROJEKT_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_PROJEKT_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_PROJEKT_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_PROJEKT_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_OBJEKT_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_OBJEKT_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_OBJEKT_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_OBJEKT_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_HAB_KOPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_HAB_KOPF
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property LOSNRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLOSNR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUM_LOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_LOS
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_ADR_WBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ADR_WB
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ADR_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADR_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ADR_NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADR_NUMMER
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property SUM_HAB_KUBATURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUM_HAB_KUBATUR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property SUM_HAB_STKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUM_HAB_STK
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_ZUGANGSARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_ZUGANGSART
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_LIEFERART_VKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_LIEFERART_VK
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_LIEFERART_EKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_LIEFERART_EK
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_EINSCHLAGSARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_EINSCHLAGSART
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_RUECKEARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_RUECKEART
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_ABFUHRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_ABFUHR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property LAGERORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLAGERORT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_PROJEKTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_PROJEKT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_OBJEKTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_OBJEKT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUM_FREIGABEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_FREIGABE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property USERS_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property USERS_AND_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_AND_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_USERS_FREIGABEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_USERS_FREIGABE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property USERS_FREIG_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_FREIG_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUM_GESPERRTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_GESPERRT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_USERS_GESPERRTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_USERS_GESPERRT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property USERS_GESP_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_GESP_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property STK_HABART1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTK_HABART1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property KUB_HABART1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnKUB_HABART1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property STK_HABART2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTK_HABART2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property KUB_HABART2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnKUB_HABART2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property STK_HABART3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTK_HABART3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property KUB_HABART3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnKUB_HABART3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property STK_HABART4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTK_HABART4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property KUB_HABART4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnKUB_HABART4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"), _
         Global.System.ComponentModel.Browsable(False)> _
         Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As udp_REP_HAB_LOS_KOPF_SELRow
            Get
                Return CType(Me.Rows(index), udp_REP_HAB_LOS_KOPF_SELRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_LOS_KOPF_SELRowChanging As udp_REP_HAB_LOS_KOPF_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_LOS_KOPF_SELRowChanged As udp_REP_HAB_LOS_KOPF_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_LOS_KOPF_SELRowDeleting As udp_REP_HAB_LOS_KOPF_SELRowChangeEventHandler

    End Class
End Class
