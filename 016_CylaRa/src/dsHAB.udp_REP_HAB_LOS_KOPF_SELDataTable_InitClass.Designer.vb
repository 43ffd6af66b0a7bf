Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    
    Partial Public Class udp_REP_HAB_LOS_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_LOS_KOPF_SELRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event udp_REP_HAB_LOS_KOPF_SELRowDeleted As udp_REP_HAB_LOS_KOPF_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addudp_REP_HAB_LOS_KOPF_SELRow(ByVal row As udp_REP_HAB_LOS_KOPF_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addudp_REP_HAB_LOS_KOPF_SELRow( _
                    ByVal DATUM As Date,  _
                    ByVal DATUM_ANDERUNG As Date,  _
                    ByVal ID_USERS As Integer,  _
                    ByVal ID_USERS_ANDERUNG As Integer,  _
                    ByVal T_ZUGANGSART_KURZ As String,  _
                    ByVal T_ZUGANGSART_LANG As String,  _
                    ByVal T_LIEFERART_VK_KURZ As String,  _
                    ByVal T_LIEFERART_VK_LANG As String,  _
                    ByVal T_LIEFERART_EK_KURZ As String,  _
                    ByVal T_LIEFERART_EK_LANG As String,  _
                    ByVal T_EINSCHLAGSART_KURZ As String,  _
                    ByVal T_EINSCHLAGSART_LANG As String,  _
                    ByVal T_RUECKEART_KURZ As String,  _
                    ByVal T_RUECKEART_LANG As String,  _
                    ByVal T_ABFUHR_KURZ As String,  _
                    ByVal T_ABFUHR_LANG As String,  _
                    ByVal T_PROJEKT_KURZ As String,  _
                    ByVal T_PROJEKT_LANG As String,  _
                    ByVal T_OBJEKT_KURZ As String,  _
                    ByVal T_OBJEKT_LANG As String,  _
                    ByVal parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL As udp_REP_HAB_KOPF_SELRow,  _
                    ByVal LOSNR As String,  _
                    ByVal DATUM_LOS As Date,  _
                    ByVal ID_ADR_WB As Integer,  _
                    ByVal ADR_KURZ As String,  _
                    ByVal ADR_NUMMER As String,  _
                    ByVal SUM_HAB_KUBATUR As Decimal,  _
                    ByVal SUM_HAB_STK As Decimal,  _
                    ByVal ID_T_ZUGANGSART As Integer,  _
                    ByVal ID_T_LIEFERART_VK As Integer,  _
                    ByVal ID_T_LIEFERART_EK As Integer,  _
                    ByVal ID_T_EINSCHLAGSART As Integer,  _
                    ByVal ID_T_RUECKEART As Integer,  _
                    ByVal ID_T_ABFUHR As Integer,  _
                    ByVal LAGERORT As String,  _
                    ByVal ID_T_PROJEKT As Integer,  _
                    ByVal ID_T_OBJEKT As Integer,  _
                    ByVal DATUM_FREIGABE As Date,  _
                    ByVal USERS_KURZ As String,  _
                    ByVal USERS_AND_KURZ As String,  _
                    ByVal ID_USERS_FREIGABE As Integer,  _
                    ByVal USERS_FREIG_KURZ As String,  _
                    ByVal DATUM_GESPERRT As Date,  _
                    ByVal ID_USERS_GESPERRT As Integer,  _
                    ByVal USERS_GESP_KURZ As String,  _
                    ByVal STK_HABART1 As Decimal,  _
                    ByVal KUB_HABART1 As Decimal,  _
                    ByVal STK_HABART2 As Decimal,  _
                    ByVal KUB_HABART2 As Decimal,  _
                    ByVal STK_HABART3 As Decimal,  _
                    ByVal KUB_HABART3 As Decimal,  _
                    ByVal STK_HABART4 As Decimal,  _
                    ByVal KUB_HABART4 As Decimal) As udp_REP_HAB_LOS_KOPF_SELRow
            Dim rowudp_REP_HAB_LOS_KOPF_SELRow As udp_REP_HAB_LOS_KOPF_SELRow = CType(Me.NewRow,udp_REP_HAB_LOS_KOPF_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, DATUM, DATUM_ANDERUNG, ID_USERS, ID_USERS_ANDERUNG, T_ZUGANGSART_KURZ, T_ZUGANGSART_LANG, T_LIEFERART_VK_KURZ, T_LIEFERART_VK_LANG, T_LIEFERART_EK_KURZ, T_LIEFERART_EK_LANG, T_EINSCHLAGSART_KURZ, T_EINSCHLAGSART_LANG, T_RUECKEART_KURZ, T_RUECKEART_LANG, T_ABFUHR_KURZ, T_ABFUHR_LANG, T_PROJEKT_KURZ, T_PROJEKT_LANG, T_OBJEKT_KURZ, T_OBJEKT_LANG, Nothing, LOSNR, DATUM_LOS, ID_ADR_WB, ADR_KURZ, ADR_NUMMER, SUM_HAB_KUBATUR, SUM_HAB_STK, ID_T_ZUGANGSART, ID_T_LIEFERART_VK, ID_T_LIEFERART_EK, ID_T_EINSCHLAGSART, ID_T_RUECKEART, ID_T_ABFUHR, LAGERORT, ID_T_PROJEKT, ID_T_OBJEKT, DATUM_FREIGABE, USERS_KURZ, USERS_AND_KURZ, ID_USERS_FREIGABE, USERS_FREIG_KURZ, DATUM_GESPERRT, ID_USERS_GESPERRT, USERS_GESP_KURZ, STK_HABART1, KUB_HABART1, STK_HABART2, KUB_HABART2, STK_HABART3, KUB_HABART3, STK_HABART4, KUB_HABART4}
            If (Not (parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL) Is Nothing) Then
                columnValuesArray(21) = parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL(0)
            End If
            rowudp_REP_HAB_LOS_KOPF_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowudp_REP_HAB_LOS_KOPF_SELRow)
            Return rowudp_REP_HAB_LOS_KOPF_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As udp_REP_HAB_LOS_KOPF_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),udp_REP_HAB_LOS_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As udp_REP_HAB_LOS_KOPF_SELDataTable = CType(MyBase.Clone,udp_REP_HAB_LOS_KOPF_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New udp_REP_HAB_LOS_KOPF_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnDATUM = MyBase.Columns("DATUM")
            Me.columnDATUM_ANDERUNG = MyBase.Columns("DATUM_ANDERUNG")
            Me.columnID_USERS = MyBase.Columns("ID_USERS")
            Me.columnID_USERS_ANDERUNG = MyBase.Columns("ID_USERS_ANDERUNG")
            Me.columnT_ZUGANGSART_KURZ = MyBase.Columns("T_ZUGANGSART_KURZ")
            Me.columnT_ZUGANGSART_LANG = MyBase.Columns("T_ZUGANGSART_LANG")
            Me.columnT_LIEFERART_VK_KURZ = MyBase.Columns("T_LIEFERART_VK_KURZ")
            Me.columnT_LIEFERART_VK_LANG = MyBase.Columns("T_LIEFERART_VK_LANG")
            Me.columnT_LIEFERART_EK_KURZ = MyBase.Columns("T_LIEFERART_EK_KURZ")
            Me.columnT_LIEFERART_EK_LANG = MyBase.Columns("T_LIEFERART_EK_LANG")
            Me.columnT_EINSCHLAGSART_KURZ = MyBase.Columns("T_EINSCHLAGSART_KURZ")
            Me.columnT_EINSCHLAGSART_LANG = MyBase.Columns("T_EINSCHLAGSART_LANG")
            Me.columnT_RUECKEART_KURZ = MyBase.Columns("T_RUECKEART_KURZ")
            Me.columnT_RUECKEART_LANG = MyBase.Columns("T_RUECKEART_LANG")
            Me.columnT_ABFUHR_KURZ = MyBase.Columns("T_ABFUHR_KURZ")
            Me.columnT_ABFUHR_LANG = MyBase.Columns("T_ABFUHR_LANG")
            Me.columnT_PROJEKT_KURZ = MyBase.Columns("T_PROJEKT_KURZ")
            Me.columnT_PROJEKT_LANG = MyBase.Columns("T_PROJEKT_LANG")
            Me.columnT_OBJEKT_KURZ = MyBase.Columns("T_OBJEKT_KURZ")
            Me.columnT_OBJEKT_LANG = MyBase.Columns("T_OBJEKT_LANG")
            Me.columnID_HAB_KOPF = MyBase.Columns("ID_HAB_KOPF")
            Me.columnLOSNR = MyBase.Columns("LOSNR")
            Me.columnDATUM_LOS = MyBase.Columns("DATUM_LOS")
            Me.columnID_ADR_WB = MyBase.Columns("ID_ADR_WB")
            Me.columnADR_KURZ = MyBase.Columns("ADR_KURZ")
            Me.columnADR_NUMMER = MyBase.Columns("ADR_NUMMER")
            Me.columnSUM_HAB_KUBATUR = MyBase.Columns("SUM_HAB_KUBATUR")
            Me.columnSUM_HAB_STK = MyBase.Columns("SUM_HAB_STK")
            Me.columnID_T_ZUGANGSART = MyBase.Columns("ID_T_ZUGANGSART")
            Me.columnID_T_LIEFERART_VK = MyBase.Columns("ID_T_LIEFERART_VK")
            Me.columnID_T_LIEFERART_EK = MyBase.Columns("ID_T_LIEFERART_EK")
            Me.columnID_T_EINSCHLAGSART = MyBase.Columns("ID_T_EINSCHLAGSART")
            Me.columnID_T_RUECKEART = MyBase.Columns("ID_T_RUECKEART")
            Me.columnID_T_ABFUHR = MyBase.Columns("ID_T_ABFUHR")
            Me.columnLAGERORT = MyBase.Columns("LAGERORT")
            Me.columnID_T_PROJEKT = MyBase.Columns("ID_T_PROJEKT")
            Me.columnID_T_OBJEKT = MyBase.Columns("ID_T_OBJEKT")
            Me.columnDATUM_FREIGABE = MyBase.Columns("DATUM_FREIGABE")
            Me.columnUSERS_KURZ = MyBase.Columns("USERS_KURZ")
            Me.columnUSERS_AND_KURZ = MyBase.Columns("USERS_AND_KURZ")
            Me.columnID_USERS_FREIGABE = MyBase.Columns("ID_USERS_FREIGABE")
            Me.columnUSERS_FREIG_KURZ = MyBase.Columns("USERS_FREIG_KURZ")
            Me.columnDATUM_GESPERRT = MyBase.Columns("DATUM_GESPERRT")
            Me.columnID_USERS_GESPERRT = MyBase.Columns("ID_USERS_GESPERRT")
            Me.columnUSERS_GESP_KURZ = MyBase.Columns("USERS_GESP_KURZ")
            Me.columnSTK_HABART1 = MyBase.Columns("STK_HABART1")
            Me.columnKUB_HABART1 = MyBase.Columns("KUB_HABART1")
            Me.columnSTK_HABART2 = MyBase.Columns("STK_HABART2")
            Me.columnKUB_HABART2 = MyBase.Columns("KUB_HABART2")
            Me.columnSTK_HABART3 = MyBase.Columns("STK_HABART3")
            Me.columnKUB_HABART3 = MyBase.Columns("KUB_HABART3")
            Me.columnSTK_HABART4 = MyBase.Columns("STK_HABART4")
            Me.columnKUB_HABART4 = MyBase.Columns("KUB_HABART4")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnDATUM_ANDERUNG = New Global.System.Data.DataColumn("DATUM_ANDERUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG)
            Me.columnID_USERS = New Global.System.Data.DataColumn("ID_USERS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS)
            Me.columnID_USERS_ANDERUNG = New Global.System.Data.DataColumn("ID_USERS_ANDERUNG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_ANDERUNG)
            Me.columnT_ZUGANGSART_KURZ = New Global.System.Data.DataColumn("T_ZUGANGSART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZUGANGSART_KURZ)
            Me.columnT_ZUGANGSART_LANG = New Global.System.Data.DataColumn("T_ZUGANGSART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZUGANGSART_LANG)
            Me.columnT_LIEFERART_VK_KURZ = New Global.System.Data.DataColumn("T_LIEFERART_VK_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_VK_KURZ)
            Me.columnT_LIEFERART_VK_LANG = New Global.System.Data.DataColumn("T_LIEFERART_VK_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_VK_LANG)
            Me.columnT_LIEFERART_EK_KURZ = New Global.System.Data.DataColumn("T_LIEFERART_EK_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_EK_KURZ)
            Me.columnT_LIEFERART_EK_LANG = New Global.System.Data.DataColumn("T_LIEFERART_EK_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_EK_LANG)
            Me.columnT_EINSCHLAGSART_KURZ = New Global.System.Data.DataColumn("T_EINSCHLAGSART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_EINSCHLAGSART_KURZ)
            Me.columnT_EINSCHLAGSART_LANG = New Global.System.Data.DataColumn("T_EINSCHLAGSART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_EINSCHLAGSART_LANG)
            Me.columnT_RUECKEART_KURZ = New Global.System.Data.DataColumn("T_RUECKEART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RUECKEART_KURZ)
            Me.columnT_RUECKEART_LANG = New Global.System.Data.DataColumn("T_RUECKEART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RUECKEART_LANG)
            Me.columnT_ABFUHR_KURZ = New Global.System.Data.DataColumn("T_ABFUHR_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ABFUHR_KURZ)
            Me.columnT_ABFUHR_LANG = New Global.System.Data.DataColumn("T_ABFUHR_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ABFUHR_LANG)
            Me.columnT_PROJEKT_KURZ = New Global.System.Data.DataColumn("T_PROJEKT_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_PROJEKT_KURZ)
            Me.columnT_PROJEKT_LANG = New Global.System.Data.DataColumn("T_PROJEKT_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_PROJEKT_LANG)
            Me.columnT_OBJEKT_KURZ = New Global.System.Data.DataColumn("T_OBJEKT_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_OBJEKT_KURZ)
            Me.columnT_OBJEKT_LANG = New Global.System.Data.DataColumn("T_OBJEKT_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_OBJEKT_LANG)
            Me.columnID_HAB_KOPF = New Global.System.Data.DataColumn("ID_HAB_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_HAB_KOPF)
            Me.columnLOSNR = New Global.System.Data.DataColumn("LOSNR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOSNR)
            Me.columnDATUM_LOS = New Global.System.Data.DataColumn("DATUM_LOS", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_LOS)
            Me.columnID_ADR_WB = New Global.System.Data.DataColumn("ID_ADR_WB", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_WB)
            Me.columnADR_KURZ = New Global.System.Data.DataColumn("ADR_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_KURZ)
            Me.columnADR_NUMMER = New Global.System.Data.DataColumn("ADR_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_NUMMER)
            Me.columnSUM_HAB_KUBATUR = New Global.System.Data.DataColumn("SUM_HAB_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_HAB_KUBATUR)
            Me.columnSUM_HAB_STK = New Global.System.Data.DataColumn("SUM_HAB_STK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_HAB_STK)
            Me.columnID_T_ZUGANGSART = New Global.System.Data.DataColumn("ID_T_ZUGANGSART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_ZUGANGSART)
            Me.columnID_T_LIEFERART_VK = New Global.System.Data.DataColumn("ID_T_LIEFERART_VK", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_LIEFERART_VK)
            Me.columnID_T_LIEFERART_EK = New Global.System.Data.DataColumn("ID_T_LIEFERART_EK", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_LIEFERART_EK)
            Me.columnID_T_EINSCHLAGSART = New Global.System.Data.DataColumn("ID_T_EINSCHLAGSART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_EINSCHLAGSART)
            Me.columnID_T_RUECKEART = New Global.System.Data.DataColumn("ID_T_RUECKEART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_RUECKEART)
            Me.columnID_T_ABFUHR = New Global.System.Data.DataColumn("ID_T_ABFUHR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_ABFUHR)
            Me.columnLAGERORT = New Global.System.Data.DataColumn("LAGERORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLAGERORT)
            Me.columnID_T_PROJEKT = New Global.System.Data.DataColumn("ID_T_PROJEKT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_PROJEKT)
            Me.columnID_T_OBJEKT = New Global.System.Data.DataColumn("ID_T_OBJEKT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_OBJEKT)
            Me.columnDATUM_FREIGABE = New Global.System.Data.DataColumn("DATUM_FREIGABE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_FREIGABE)
            Me.columnUSERS_KURZ = New Global.System.Data.DataColumn("USERS_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_KURZ)
            Me.columnUSERS_AND_KURZ = New Global.System.Data.DataColumn("USERS_AND_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_AND_KURZ)
            Me.columnID_USERS_FREIGABE = New Global.System.Data.DataColumn("ID_USERS_FREIGABE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_FREIGABE)
            Me.columnUSERS_FREIG_KURZ = New Global.System.Data.DataColumn("USERS_FREIG_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_FREIG_KURZ)
            Me.columnDATUM_GESPERRT = New Global.System.Data.DataColumn("DATUM_GESPERRT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_GESPERRT)
            Me.columnID_USERS_GESPERRT = New Global.System.Data.DataColumn("ID_USERS_GESPERRT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_GESPERRT)
            Me.columnUSERS_GESP_KURZ = New Global.System.Data.DataColumn("USERS_GESP_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_GESP_KURZ)
            Me.columnSTK_HABART1 = New Global.System.Data.DataColumn("STK_HABART1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTK_HABART1)
            Me.columnKUB_HABART1 = New Global.System.Data.DataColumn("KUB_HABART1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUB_HABART1)
            Me.columnSTK_HABART2 = New Global.System.Data.DataColumn("STK_HABART2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTK_HABART2)
            Me.columnKUB_HABART2 = New Global.System.Data.DataColumn("KUB_HABART2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUB_HABART2)
            Me.columnSTK_HABART3 = New Global.System.Data.DataColumn("STK_HABART3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTK_HABART3)
            Me.columnKUB_HABART3 = New Global.System.Data.DataColumn("KUB_HABART3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUB_HABART3)
            Me.columnSTK_HABART4 = New Global.System.Data.DataColumn("STK_HABART4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTK_HABART4)
            Me.columnKUB_HABART4 = New Global.System.Data.DataColumn("KUB_HABART4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKUB_HABART4)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnT_ZUGANGSART_KURZ.MaxLength = 10
            Me.columnT_ZUGANGSART_LANG.MaxLength = 40
            Me.columnT_LIEFERART_VK_KURZ.MaxLength = 10
            Me.columnT_LIEFERART_VK_LANG.MaxLength = 40
            Me.columnT_LIEFERART_EK_KURZ.MaxLength = 10
            Me.columnT_LIEFERART_EK_LANG.MaxLength = 40
            Me.columnT_EINSCHLAGSART_KURZ.MaxLength = 10
            Me.columnT_EINSCHLAGSART_LANG.MaxLength = 40
            Me.columnT_RUECKEART_KURZ.MaxLength = 10
            Me.columnT_RUECKEART_LANG.MaxLength = 40
            Me.columnT_ABFUHR_KURZ.MaxLength = 10
            Me.columnT_ABFUHR_LANG.MaxLength = 40
            Me.columnT_PROJEKT_KURZ.MaxLength = 10
            Me.columnT_PROJEKT_LANG.MaxLength = 40
            Me.columnT_OBJEKT_KURZ.MaxLength = 10
            Me.columnT_OBJEKT_LANG.MaxLength = 40
            Me.columnID_HAB_KOPF.ReadOnly = true
            Me.columnLOSNR.ReadOnly = true
            Me.columnLOSNR.MaxLength = 20
            Me.columnDATUM_LOS.ReadOnly = true
            Me.columnID_ADR_WB.ReadOnly = true
            Me.columnADR_KURZ.ReadOnly = true
            Me.columnADR_KURZ.MaxLength = 50
            Me.columnADR_NUMMER.ReadOnly = true
            Me.columnADR_NUMMER.MaxLength = 12
            Me.columnSUM_HAB_KUBATUR.ReadOnly = true
            Me.columnSUM_HAB_STK.ReadOnly = true
            Me.columnID_T_ZUGANGSART.ReadOnly = true
            Me.columnID_T_LIEFERART_VK.ReadOnly = true
            Me.columnID_T_LIEFERART_EK.ReadOnly = true
            Me.columnID_T_EINSCHLAGSART.ReadOnly = true
            Me.columnID_T_RUECKEART.ReadOnly = true
            Me.columnID_T_ABFUHR.ReadOnly = true
            Me.columnLAGERORT.ReadOnly = true
            Me.columnLAGERORT.MaxLength = 50
            Me.columnID_T_PROJEKT.ReadOnly = true
            Me.columnID_T_OBJEKT.ReadOnly = true
            Me.columnDATUM_FREIGABE.ReadOnly = true
            Me.columnUSERS_KURZ.ReadOnly = true
            Me.columnUSERS_KURZ.MaxLength = 50
            Me.columnUSERS_AND_KURZ.ReadOnly = true
            Me.columnUSERS_AND_KURZ.MaxLength = 50
            Me.columnID_USERS_FREIGABE.ReadOnly = true
            Me.columnUSERS_FREIG_KURZ.ReadOnly = true
            Me.columnUSERS_FREIG_KURZ.MaxLength = 50
            Me.columnDATUM_GESPERRT.ReadOnly = true
            Me.columnID_USERS_GESPERRT.ReadOnly = true
            Me.columnUSERS_GESP_KURZ.ReadOnly = true
            Me.columnUSERS_GESP_KURZ.MaxLength = 50
            Me.columnSTK_HABART1.ReadOnly = true
            Me.columnKUB_HABART1.ReadOnly = true
            Me.columnSTK_HABART2.ReadOnly = true
            Me.columnKUB_HABART2.ReadOnly = true
            Me.columnSTK_HABART3.ReadOnly = true
            Me.columnKUB_HABART3.ReadOnly = true
            Me.columnSTK_HABART4.ReadOnly = true
            Me.columnKUB_HABART4.ReadOnly = true
            Me.Locale = New Global.System.Globalization.CultureInfo("de")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newudp_REP_HAB_LOS_KOPF_SELRow() As udp_REP_HAB_LOS_KOPF_SELRow
            Return CType(Me.NewRow,udp_REP_HAB_LOS_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New udp_REP_HAB_LOS_KOPF_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(udp_REP_HAB_LOS_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.udp_REP_HAB_LOS_KOPF_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent udp_REP_HAB_LOS_KOPF_SELRowChanged(Me, New udp_REP_HAB_LOS_KOPF_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_LOS_KOPF_SELRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
