Option Strict Off
Option Explicit On

Partial Public Class dsLohnMitarbeiterMonth
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_ADR_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_ADR_SELRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_SELRowDeleted As wfp_REP_ADR_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_ADR_SELRow(ByVal row As wfp_REP_ADR_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_ADR_SELRow(ByVal GUID As System.Guid, ByVal NUMMER As String, ByVal ID_ACL As Integer, ByVal ACL As String, ByVal ACLKURZ As String, ByVal ACLLANG As String, ByVal ID_ACL_ORG As Integer, ByVal ACL_ORGKURZ As String, ByVal ACL_ORGLANG As String, ByVal USERSKURZ As String, ByVal USERS_ANDKURZ As String, ByVal DATUM As Date, ByVal DATUM_ANDERUNG As Date, ByVal UNZULASSIG As Boolean, ByVal MATCHCODE As String, ByVal KURZBEZEICHNUNG As String, ByVal FIRMA As String, ByVal ANREDE As String, ByVal VORNAME As String, ByVal NAME As String, ByVal ORTTEIL As String, ByVal STRASSE As String, ByVal PLZ As String, ByVal ORT As String, ByVal ADRESSE As String, ByVal FULL_ADR As String, ByVal ID_T_NATIONEN As Integer, ByVal T_NATIONENKURZ_INTER As String, ByVal T_NATIONENKURZ_NATIO As String, ByVal T_NATIONENLANG As String, ByVal ID_T_BUNDESLAND As Integer, ByVal T_BUNDESLANDKURZ As String, ByVal T_BUNDESLANDLANG As String, ByVal ID_T_LANDKREIS As Integer, ByVal T_LANDKREISNUMMER As String, ByVal T_LANDKREISKURZ As String, ByVal T_LANDKREISLANG As String, ByVal STRASSE_LI As String, ByVal PLZ_LI As String, ByVal ORT_LI As String, ByVal ID_T_NATIONEN_LI As Integer, ByVal T_NATIONEN_LIKURZ_INTER As String, ByVal T_NATIONEN_LIKURZ_NATIO As String, ByVal T_NATIONEN_LILANG As String, ByVal TELEFON As String, ByVal TELEFAX As String, ByVal MOBIL As String, ByVal EMAIL As String, ByVal INTERNET As String, ByVal SOCIALMEDIA As String, ByVal VOIP As String, ByVal GEBURTSDATUM As Date, ByVal BEMERKUNG As String, ByVal IST_BANKEINZUG_BEITRAG As Boolean, ByVal IST_RECHNUNG_BEITRAG As Boolean, ByVal IST_BANK_EINZUG As Boolean, ByVal IST_BANK_UEBERW As Boolean, ByVal IST_KLEINMENGEN As Boolean, ByVal NL_GUID_WEBFIRMA As System.Guid, ByVal ID_KONTO_DEBITOR As Integer, ByVal KONTO_DEBITORNUMMER As String, ByVal KONTO_DEBITORKURZ As String, ByVal KONTO_DEBITORLANG As String, ByVal ID_KONTO_KREDITOR As Integer, ByVal KONTO_KREDITORNUMMER As String, ByVal KONTO_KREDITORKURZ As String, ByVal KONTO_KREDITORLANG As String, ByVal FIBU_DEBITORKONTO As String, ByVal FIBU_KREDITORKONTO As String, ByVal SKONTOTAGE1 As Decimal, ByVal SKONTO1 As Decimal, ByVal SKONTOTAGE2 As Decimal, ByVal SKONTO2 As Decimal, ByVal NETTOTAGE As Decimal, ByVal LOGO() As Byte, ByVal ID_USERS As Integer, ByVal ID_USERS_ANDERUNG As Integer, ByVal UID_NUMMER As String, ByVal IBAN As String, ByVal BIC As String, ByVal BANK_LANG As String, ByVal BANK_KURZ As String) As wfp_REP_ADR_SELRow
            Dim rowwfp_REP_ADR_SELRow As wfp_REP_ADR_SELRow = CType(Me.NewRow,wfp_REP_ADR_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, GUID, NUMMER, ID_ACL, ACL, ACLKURZ, ACLLANG, ID_ACL_ORG, ACL_ORGKURZ, ACL_ORGLANG, USERSKURZ, USERS_ANDKURZ, DATUM, DATUM_ANDERUNG, UNZULASSIG, MATCHCODE, KURZBEZEICHNUNG, FIRMA, ANREDE, VORNAME, NAME, ORTTEIL, STRASSE, PLZ, ORT, ADRESSE, FULL_ADR, ID_T_NATIONEN, T_NATIONENKURZ_INTER, T_NATIONENKURZ_NATIO, T_NATIONENLANG, ID_T_BUNDESLAND, T_BUNDESLANDKURZ, T_BUNDESLANDLANG, ID_T_LANDKREIS, T_LANDKREISNUMMER, T_LANDKREISKURZ, T_LANDKREISLANG, STRASSE_LI, PLZ_LI, ORT_LI, ID_T_NATIONEN_LI, T_NATIONEN_LIKURZ_INTER, T_NATIONEN_LIKURZ_NATIO, T_NATIONEN_LILANG, TELEFON, TELEFAX, MOBIL, EMAIL, INTERNET, SOCIALMEDIA, VOIP, GEBURTSDATUM, BEMERKUNG, IST_BANKEINZUG_BEITRAG, IST_RECHNUNG_BEITRAG, IST_BANK_EINZUG, IST_BANK_UEBERW, IST_KLEINMENGEN, NL_GUID_WEBFIRMA, ID_KONTO_DEBITOR, KONTO_DEBITORNUMMER, KONTO_DEBITORKURZ, KONTO_DEBITORLANG, ID_KONTO_KREDITOR, KONTO_KREDITORNUMMER, KONTO_KREDITORKURZ, KONTO_KREDITORLANG, FIBU_DEBITORKONTO, FIBU_KREDITORKONTO, SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2, NETTOTAGE, LOGO, ID_USERS, ID_USERS_ANDERUNG, UID_NUMMER, IBAN, BIC, BANK_LANG, BANK_KURZ}
            rowwfp_REP_ADR_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_ADR_SELRow)
            Return rowwfp_REP_ADR_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As wfp_REP_ADR_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),wfp_REP_ADR_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_ADR_SELDataTable = CType(MyBase.Clone,wfp_REP_ADR_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_ADR_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnGUID = MyBase.Columns("GUID")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnID_ACL = MyBase.Columns("ID_ACL")
            Me.columnACL = MyBase.Columns("ACL")
            Me.columnACLKURZ = MyBase.Columns("ACLKURZ")
            Me.columnACLLANG = MyBase.Columns("ACLLANG")
            Me.columnID_ACL_ORG = MyBase.Columns("ID_ACL_ORG")
            Me.columnACL_ORGKURZ = MyBase.Columns("ACL_ORGKURZ")
            Me.columnACL_ORGLANG = MyBase.Columns("ACL_ORGLANG")
            Me.columnUSERSKURZ = MyBase.Columns("USERSKURZ")
            Me.columnUSERS_ANDKURZ = MyBase.Columns("USERS_ANDKURZ")
            Me.columnDATUM = MyBase.Columns("DATUM")
            Me.columnDATUM_ANDERUNG = MyBase.Columns("DATUM_ANDERUNG")
            Me.columnUNZULASSIG = MyBase.Columns("UNZULASSIG")
            Me.columnMATCHCODE = MyBase.Columns("MATCHCODE")
            Me.columnKURZBEZEICHNUNG = MyBase.Columns("KURZBEZEICHNUNG")
            Me.columnFIRMA = MyBase.Columns("FIRMA")
            Me.columnANREDE = MyBase.Columns("ANREDE")
            Me.columnVORNAME = MyBase.Columns("VORNAME")
            Me.columnNAME = MyBase.Columns("NAME")
            Me.columnORTTEIL = MyBase.Columns("ORTTEIL")
            Me.columnSTRASSE = MyBase.Columns("STRASSE")
            Me.columnPLZ = MyBase.Columns("PLZ")
            Me.columnORT = MyBase.Columns("ORT")
            Me.columnADRESSE = MyBase.Columns("ADRESSE")
            Me.columnFULL_ADR = MyBase.Columns("FULL_ADR")
            Me.columnID_T_NATIONEN = MyBase.Columns("ID_T_NATIONEN")
            Me.columnT_NATIONENKURZ_INTER = MyBase.Columns("T_NATIONENKURZ_INTER")
            Me.columnT_NATIONENKURZ_NATIO = MyBase.Columns("T_NATIONENKURZ_NATIO")
            Me.columnT_NATIONENLANG = MyBase.Columns("T_NATIONENLANG")
            Me.columnID_T_BUNDESLAND = MyBase.Columns("ID_T_BUNDESLAND")
            Me.columnT_BUNDESLANDKURZ = MyBase.Columns("T_BUNDESLANDKURZ")
            Me.columnT_BUNDESLANDLANG = MyBase.Columns("T_BUNDESLANDLANG")
            Me.columnID_T_LANDKREIS = MyBase.Columns("ID_T_LANDKREIS")
            Me.columnT_LANDKREISNUMMER = MyBase.Columns("T_LANDKREISNUMMER")
            Me.columnT_LANDKREISKURZ = MyBase.Columns("T_LANDKREISKURZ")
            Me.columnT_LANDKREISLANG = MyBase.Columns("T_LANDKREISLANG")
            Me.columnSTRASSE_LI = MyBase.Columns("STRASSE_LI")
            Me.columnPLZ_LI = MyBase.Columns("PLZ_LI")
            Me.columnORT_LI = MyBase.Columns("ORT_LI")
            Me.columnID_T_NATIONEN_LI = MyBase.Columns("ID_T_NATIONEN_LI")
            Me.columnT_NATIONEN_LIKURZ_INTER = MyBase.Columns("T_NATIONEN_LIKURZ_INTER")
            Me.columnT_NATIONEN_LIKURZ_NATIO = MyBase.Columns("T_NATIONEN_LIKURZ_NATIO")
            Me.columnT_NATIONEN_LILANG = MyBase.Columns("T_NATIONEN_LILANG")
            Me.columnTELEFON = MyBase.Columns("TELEFON")
            Me.columnTELEFAX = MyBase.Columns("TELEFAX")
            Me.columnMOBIL = MyBase.Columns("MOBIL")
            Me.columnEMAIL = MyBase.Columns("EMAIL")
            Me.columnINTERNET = MyBase.Columns("INTERNET")
            Me.columnSOCIALMEDIA = MyBase.Columns("SOCIALMEDIA")
            Me.columnVOIP = MyBase.Columns("VOIP")
            Me.columnGEBURTSDATUM = MyBase.Columns("GEBURTSDATUM")
            Me.columnBEMERKUNG = MyBase.Columns("BEMERKUNG")
            Me.columnIST_BANKEINZUG_BEITRAG = MyBase.Columns("IST_BANKEINZUG_BEITRAG")
            Me.columnIST_RECHNUNG_BEITRAG = MyBase.Columns("IST_RECHNUNG_BEITRAG")
            Me.columnIST_BANK_EINZUG = MyBase.Columns("IST_BANK_EINZUG")
            Me.columnIST_BANK_UEBERW = MyBase.Columns("IST_BANK_UEBERW")
            Me.columnIST_KLEINMENGEN = MyBase.Columns("IST_KLEINMENGEN")
            Me.columnNL_GUID_WEBFIRMA = MyBase.Columns("NL_GUID_WEBFIRMA")
            Me.columnID_KONTO_DEBITOR = MyBase.Columns("ID_KONTO_DEBITOR")
            Me.columnKONTO_DEBITORNUMMER = MyBase.Columns("KONTO_DEBITORNUMMER")
            Me.columnKONTO_DEBITORKURZ = MyBase.Columns("KONTO_DEBITORKURZ")
            Me.columnKONTO_DEBITORLANG = MyBase.Columns("KONTO_DEBITORLANG")
            Me.columnID_KONTO_KREDITOR = MyBase.Columns("ID_KONTO_KREDITOR")
            Me.columnKONTO_KREDITORNUMMER = MyBase.Columns("KONTO_KREDITORNUMMER")
            Me.columnKONTO_KREDITORKURZ = MyBase.Columns("KONTO_KREDITORKURZ")
            Me.columnKONTO_KREDITORLANG = MyBase.Columns("KONTO_KREDITORLANG")
            Me.columnFIBU_DEBITORKONTO = MyBase.Columns("FIBU_DEBITORKONTO")
            Me.columnFIBU_KREDITORKONTO = MyBase.Columns("FIBU_KREDITORKONTO")
            Me.columnSKONTOTAGE1 = MyBase.Columns("SKONTOTAGE1")
            Me.columnSKONTO1 = MyBase.Columns("SKONTO1")
            Me.columnSKONTOTAGE2 = MyBase.Columns("SKONTOTAGE2")
            Me.columnSKONTO2 = MyBase.Columns("SKONTO2")
            Me.columnNETTOTAGE = MyBase.Columns("NETTOTAGE")
            Me.columnLOGO = MyBase.Columns("LOGO")
            Me.columnID_USERS = MyBase.Columns("ID_USERS")
            Me.columnID_USERS_ANDERUNG = MyBase.Columns("ID_USERS_ANDERUNG")
            Me.columnUID_NUMMER = MyBase.Columns("UID_NUMMER")
            Me.columnIBAN = MyBase.Columns("IBAN")
            Me.columnBIC = MyBase.Columns("BIC")
            Me.columnBANK_LANG = MyBase.Columns("BANK_LANG")
            Me.columnBANK_KURZ = MyBase.Columns("BANK_KURZ")
        End Sub
        
    End Class
    
End Class
