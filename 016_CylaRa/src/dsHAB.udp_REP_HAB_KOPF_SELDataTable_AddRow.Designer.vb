Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_KOPF_SELRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event udp_REP_HAB_KOPF_SELRowChanged As udp_REP_HAB_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event udp_REP_HAB_KOPF_SELRowDeleting As udp_REP_HAB_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event udp_REP_HAB_KOPF_SELRowDeleted As udp_REP_HAB_KOPF_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addudp_REP_HAB_KOPF_SELRow(ByVal row As udp_REP_HAB_KOPF_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addudp_REP_HAB_KOPF_SELRow( _
                    ByVal GUID As System.Guid,  _
                    ByVal ID_ACL As Integer,  _
                    ByVal ACLKURZ As String,  _
                    ByVal ACLLANG As String,  _
                    ByVal USERSKURZ As String,  _
                    ByVal USERS_ANDKURZ As String,  _
                    ByVal DATUM As Date,  _
                    ByVal DATUM_ANDERUNG As Date,  _
                    ByVal NAME As String,  _
                    ByVal ID_USERS As Integer,  _
                    ByVal ID_USERS_ANDERUNG As Integer,  _
                    ByVal HK_DEF_DATUM_FREIG As Date,  _
                    ByVal HK_DEF_ID_USERS_FREIG As Integer,  _
                    ByVal USERS_FREIGKURZ As String,  _
                    ByVal HK_DEF_DATUM_GESP As Date,  _
                    ByVal HK_DEF_ID_USERS_GESP As Integer,  _
                    ByVal USERS_GESPKURZ As String,  _
                    ByVal DATUM_DU As Date,  _
                    ByVal DATUM_HAB As Date,  _
                    ByVal ID_T_FWJ As Integer,  _
                    ByVal T_FWJKURZ As String,  _
                    ByVal T_FWJLANG As String,  _
                    ByVal BEMERKUNG_INTERN As String,  _
                    ByVal HK_DEF_ID_ADR_WB As Integer,  _
                    ByVal ADRNUMMER As String,  _
                    ByVal ADRKURZ As String,  _
                    ByVal HK_DEF_BEMERKUNG As String,  _
                    ByVal HK_DEF_ID_T_ZUGANGSART As Integer,  _
                    ByVal T_ZUGANGSART_KURZ As String,  _
                    ByVal T_ZUGANGSART_LANG As String,  _
                    ByVal HK_DEF_ID_T_LIEFERART_VK As Integer,  _
                    ByVal T_LIEFERART_VK_KURZ As String,  _
                    ByVal T_LIEFERART_VK_LANG As String,  _
                    ByVal HK_DEF_ID_T_LIEFERART_EK As Integer,  _
                    ByVal T_LIEFERART_EK_KURZ As String,  _
                    ByVal T_LIEFERART_EK_LANG As String,  _
                    ByVal HK_DEF_ID_T_EINSCHLAGSART As Integer,  _
                    ByVal T_EINSCHLAGSART_KURZ As String,  _
                    ByVal T_EINSCHLAGSART_LANG As String,  _
                    ByVal HK_DEF_ID_T_RUECKEART As Integer,  _
                    ByVal T_RUECKEART_KURZ As String,  _
                    ByVal T_RUECKEART_LANG As String,  _
                    ByVal HK_DEF_ID_T_ABFUHR As Integer,  _
                    ByVal T_ABFUHR_KURZ As String,  _
                    ByVal T_ABFUHR_LANG As String,  _
                    ByVal HK_DEF_LAGERORT As String,  _
                    ByVal HK_DEF_ID_T_PROJEKT As Integer,  _
                    ByVal T_PROJEKT_KURZ As String,  _
                    ByVal T_PROJEKT_LANG As String,  _
                    ByVal HK_DEF_ID_T_OBJEKT As Integer,  _
                    ByVal T_OBJEKT_KURZ As String,  _
                    ByVal T_OBJEKT_LANG As String) As udp_REP_HAB_KOPF_SELRow
            Dim rowudp_REP_HAB_KOPF_SELRow As udp_REP_HAB_KOPF_SELRow = CType(Me.NewRow,udp_REP_HAB_KOPF_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, GUID, ID_ACL, ACLKURZ, ACLLANG, USERSKURZ, USERS_ANDKURZ, DATUM, DATUM_ANDERUNG, NAME, ID_USERS, ID_USERS_ANDERUNG, HK_DEF_DATUM_FREIG, HK_DEF_ID_USERS_FREIG, USERS_FREIGKURZ, HK_DEF_DATUM_GESP, HK_DEF_ID_USERS_GESP, USERS_GESPKURZ, DATUM_DU, DATUM_HAB, ID_T_FWJ, T_FWJKURZ, T_FWJLANG, BEMERKUNG_INTERN, Nothing, HK_DEF_ID_ADR_WB, ADRNUMMER, ADRKURZ, HK_DEF_BEMERKUNG, HK_DEF_ID_T_ZUGANGSART, T_ZUGANGSART_KURZ, T_ZUGANGSART_LANG, HK_DEF_ID_T_LIEFERART_VK, T_LIEFERART_VK_KURZ, T_LIEFERART_VK_LANG, HK_DEF_ID_T_LIEFERART_EK, T_LIEFERART_EK_KURZ, T_LIEFERART_EK_LANG, HK_DEF_ID_T_EINSCHLAGSART, T_EINSCHLAGSART_KURZ, T_EINSCHLAGSART_LANG, HK_DEF_ID_T_RUECKEART, T_RUECKEART_KURZ, T_RUECKEART_LANG, HK_DEF_ID_T_ABFUHR, T_ABFUHR_KURZ, T_ABFUHR_LANG, HK_DEF_LAGERORT, HK_DEF_ID_T_PROJEKT, T_PROJEKT_KURZ, T_PROJEKT_LANG, HK_DEF_ID_T_OBJEKT, T_OBJEKT_KURZ, T_OBJEKT_LANG}
            rowudp_REP_HAB_KOPF_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowudp_REP_HAB_KOPF_SELRow)
            Return rowudp_REP_HAB_KOPF_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As udp_REP_HAB_KOPF_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),udp_REP_HAB_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As udp_REP_HAB_KOPF_SELDataTable = CType(MyBase.Clone,udp_REP_HAB_KOPF_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New udp_REP_HAB_KOPF_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnGUID = MyBase.Columns("GUID")
            Me.columnID_ACL = MyBase.Columns("ID_ACL")
            Me.columnACLKURZ = MyBase.Columns("ACLKURZ")
            Me.columnACLLANG = MyBase.Columns("ACLLANG")
            Me.columnUSERSKURZ = MyBase.Columns("USERSKURZ")
            Me.columnUSERS_ANDKURZ = MyBase.Columns("USERS_ANDKURZ")
            Me.columnDATUM = MyBase.Columns("DATUM")
            Me.columnDATUM_ANDERUNG = MyBase.Columns("DATUM_ANDERUNG")
            Me.columnNAME = MyBase.Columns("NAME")
            Me.columnID_USERS = MyBase.Columns("ID_USERS")
            Me.columnID_USERS_ANDERUNG = MyBase.Columns("ID_USERS_ANDERUNG")
            Me.columnHK_DEF_DATUM_FREIG = MyBase.Columns("HK_DEF_DATUM_FREIG")
            Me.columnHK_DEF_ID_USERS_FREIG = MyBase.Columns("HK_DEF_ID_USERS_FREIG")
            Me.columnUSERS_FREIGKURZ = MyBase.Columns("USERS_FREIGKURZ")
            Me.columnHK_DEF_DATUM_GESP = MyBase.Columns("HK_DEF_DATUM_GESP")
            Me.columnHK_DEF_ID_USERS_GESP = MyBase.Columns("HK_DEF_ID_USERS_GESP")
            Me.columnUSERS_GESPKURZ = MyBase.Columns("USERS_GESPKURZ")
            Me.columnDATUM_DU = MyBase.Columns("DATUM_DU")
            Me.columnDATUM_HAB = MyBase.Columns("DATUM_HAB")
            Me.columnID_T_FWJ = MyBase.Columns("ID_T_FWJ")
            Me.columnT_FWJKURZ = MyBase.Columns("T_FWJKURZ")
            Me.columnT_FWJLANG = MyBase.Columns("T_FWJLANG")
            Me.columnBEMERKUNG_INTERN = MyBase.Columns("BEMERKUNG_INTERN")
            Me.columnID1 = MyBase.Columns("ID1")
            Me.columnHK_DEF_ID_ADR_WB = MyBase.Columns("HK_DEF_ID_ADR_WB")
            Me.columnADRNUMMER = MyBase.Columns("ADRNUMMER")
            Me.columnADRKURZ = MyBase.Columns("ADRKURZ")
            Me.columnHK_DEF_BEMERKUNG = MyBase.Columns("HK_DEF_BEMERKUNG")
            Me.columnHK_DEF_ID_T_ZUGANGSART = MyBase.Columns("HK_DEF_ID_T_ZUGANGSART")
            Me.columnT_ZUGANGSART_KURZ = MyBase.Columns("T_ZUGANGSART_KURZ")
            Me.columnT_ZUGANGSART_LANG = MyBase.Columns("T_ZUGANGSART_LANG")
            Me.columnHK_DEF_ID_T_LIEFERART_VK = MyBase.Columns("HK_DEF_ID_T_LIEFERART_VK")
            Me.columnT_LIEFERART_VK_KURZ = MyBase.Columns("T_LIEFERART_VK_KURZ")
            Me.columnT_LIEFERART_VK_LANG = MyBase.Columns("T_LIEFERART_VK_LANG")
            Me.columnHK_DEF_ID_T_LIEFERART_EK = MyBase.Columns("HK_DEF_ID_T_LIEFERART_EK")
            Me.columnT_LIEFERART_EK_KURZ = MyBase.Columns("T_LIEFERART_EK_KURZ")
            Me.columnT_LIEFERART_EK_LANG = MyBase.Columns("T_LIEFERART_EK_LANG")
            Me.columnHK_DEF_ID_T_EINSCHLAGSART = MyBase.Columns("HK_DEF_ID_T_EINSCHLAGSART")
            Me.columnT_EINSCHLAGSART_KURZ = MyBase.Columns("T_EINSCHLAGSART_KURZ")
            Me.columnT_EINSCHLAGSART_LANG = MyBase.Columns("T_EINSCHLAGSART_LANG")
            Me.columnHK_DEF_ID_T_RUECKEART = MyBase.Columns("HK_DEF_ID_T_RUECKEART")
            Me.columnT_RUECKEART_KURZ = MyBase.Columns("T_RUECKEART_KURZ")
            Me.columnT_RUECKEART_LANG = MyBase.Columns("T_RUECKEART_LANG")
            Me.columnHK_DEF_ID_T_ABFUHR = MyBase.Columns("HK_DEF_ID_T_ABFUHR")
            Me.columnT_ABFUHR_KURZ = MyBase.Columns("T_ABFUHR_KURZ")
            Me.columnT_ABFUHR_LANG = MyBase.Columns("T_ABFUHR_LANG")
            Me.columnHK_DEF_LAGERORT = MyBase.Columns("HK_DEF_LAGERORT")
            Me.columnHK_DEF_ID_T_PROJEKT = MyBase.Columns("HK_DEF_ID_T_PROJEKT")
            Me.columnT_PROJEKT_KURZ = MyBase.Columns("T_PROJEKT_KURZ")
            Me.columnT_PROJEKT_LANG = MyBase.Columns("T_PROJEKT_LANG")
            Me.columnHK_DEF_ID_T_OBJEKT = MyBase.Columns("HK_DEF_ID_T_OBJEKT")
            Me.columnT_OBJEKT_KURZ = MyBase.Columns("T_OBJEKT_KURZ")
            Me.columnT_OBJEKT_LANG = MyBase.Columns("T_OBJEKT_LANG")
        End Sub
        
    End Class
    
End Class
