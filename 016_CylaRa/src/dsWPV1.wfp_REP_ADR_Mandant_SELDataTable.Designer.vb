Option Strict Off
Option Explicit On

Partial Public Class dsWPV1
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    Partial Public Class wfp_REP_ADR_Mandant_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_ADR_Mandant_SELRow)

        Private columnID As Global.System.Data.DataColumn

        Private columnGUID As Global.System.Data.DataColumn

        Private columnNUMMER As Global.System.Data.DataColumn

        Private columnID_ACL As Global.System.Data.DataColumn

        Private columnACL As Global.System.Data.DataColumn

        Private columnACLKURZ As Global.System.Data.DataColumn

        Private columnACLLANG As Global.System.Data.DataColumn

        Private columnID_ACL_ORG As Global.System.Data.DataColumn

        Private columnACL_ORGKURZ As Global.System.Data.DataColumn

        Private columnACL_ORGLANG As Global.System.Data.DataColumn

        Private columnUSERSKURZ As Global.System.Data.DataColumn

        Private columnUSERS_ANDKURZ As Global.System.Data.DataColumn

        Private columnDATUM As Global.System.Data.DataColumn

        Private columnDATUM_ANDERUNG As Global.System.Data.DataColumn

        Private columnUNZULASSIG As Global.System.Data.DataColumn

        Private columnMATCHCODE As Global.System.Data.DataColumn

        Private columnKURZBEZEICHNUNG As Global.System.Data.DataColumn

        Private columnFIRMA As Global.System.Data.DataColumn

        Private columnANREDE As Global.System.Data.DataColumn

        Private columnVORNAME As Global.System.Data.DataColumn

        Private columnNAME As Global.System.Data.DataColumn

        Private columnORTTEIL As Global.System.Data.DataColumn

        Private columnSTRASSE As Global.System.Data.DataColumn

        Private columnPLZ As Global.System.Data.DataColumn

        Private columnORT As Global.System.Data.DataColumn

        Private columnADRESSE As Global.System.Data.DataColumn

        Private columnFULL_ADR As Global.System.Data.DataColumn

        Private columnID_T_NATIONEN As Global.System.Data.DataColumn

        Private columnT_NATIONENKURZ_INTER As Global.System.Data.DataColumn

        Private columnT_NATIONENKURZ_NATIO As Global.System.Data.DataColumn

        Private columnT_NATIONENLANG As Global.System.Data.DataColumn

        Private columnID_T_BUNDESLAND As Global.System.Data.DataColumn

        Private columnT_BUNDESLANDKURZ As Global.System.Data.DataColumn

        Private columnT_BUNDESLANDLANG As Global.System.Data.DataColumn

        Private columnID_T_LANDKREIS As Global.System.Data.DataColumn

        Private columnT_LANDKREISNUMMER As Global.System.Data.DataColumn

        Private columnT_LANDKREISKURZ As Global.System.Data.DataColumn

        Private columnT_LANDKREISLANG As Global.System.Data.DataColumn

        Private columnSTRASSE_LI As Global.System.Data.DataColumn

        Private columnPLZ_LI As Global.System.Data.DataColumn

        Private columnORT_LI As Global.System.Data.DataColumn

        Private columnID_T_NATIONEN_LI As Global.System.Data.DataColumn

        Private columnT_NATIONEN_LIKURZ_INTER As Global.System.Data.DataColumn

        Private columnT_NATIONEN_LIKURZ_NATIO As Global.System.Data.DataColumn

        Private columnT_NATIONEN_LILANG As Global.System.Data.DataColumn

        Private columnTELEFON As Global.System.Data.DataColumn

        Private columnTELEFAX As Global.System.Data.DataColumn

        Private columnMOBIL As Global.System.Data.DataColumn

        Private columnEMAIL As Global.System.Data.DataColumn

        Private columnINTERNET As Global.System.Data.DataColumn

        Private columnSOCIALMEDIA As Global.System.Data.DataColumn

        Private columnVOIP As Global.System.Data.DataColumn

        Private columnGEBURTSDATUM As Global.System.Data.DataColumn

        Private columnBEMERKUNG As Global.System.Data.DataColumn

        Private columnIST_BANKEINZUG_BEITRAG As Global.System.Data.DataColumn

        Private columnIST_RECHNUNG_BEITRAG As Global.System.Data.DataColumn

        Private columnIST_BANK_EINZUG As Global.System.Data.DataColumn

        Private columnIST_BANK_UEBERW As Global.System.Data.DataColumn

        Private columnIST_KLEINMENGEN As Global.System.Data.DataColumn

        Private columnNL_GUID_WEBFIRMA As Global.System.Data.DataColumn

        Private columnID_KONTO_DEBITOR As Global.System.Data.DataColumn

        Private columnKONTO_DEBITORNUMMER As Global.System.Data.DataColumn

        Private columnKONTO_DEBITORKURZ As Global.System.Data.DataColumn

        Private columnKONTO_DEBITORLANG As Global.System.Data.DataColumn

        Private columnID_KONTO_KREDITOR As Global.System.Data.DataColumn

        Private columnKONTO_KREDITORNUMMER As Global.System.Data.DataColumn

        Private columnKONTO_KREDITORKURZ As Global.System.Data.DataColumn

        Private columnKONTO_KREDITORLANG As Global.System.Data.DataColumn

        Private columnFIBU_DEBITORKONTO As Global.System.Data.DataColumn

        Private columnFIBU_KREDITORKONTO As Global.System.Data.DataColumn

        Private columnSKONTOTAGE1 As Global.System.Data.DataColumn

        Private columnSKONTO1 As Global.System.Data.DataColumn

        Private columnSKONTOTAGE2 As Global.System.Data.DataColumn

        Private columnSKONTO2 As Global.System.Data.DataColumn

        Private columnNETTOTAGE As Global.System.Data.DataColumn

        Private columnLOGO As Global.System.Data.DataColumn

        Private columnID_USERS As Global.System.Data.DataColumn

        Private columnID_USERS_ANDERUNG As Global.System.Data.DataColumn

        Private columnUID_NUMMER As Global.System.Data.DataColumn

        Private columnSTEUERNUMMER As Global.System.Data.DataColumn

        Private columnBANK_KONTO As Global.System.Data.DataColumn

        Private columnIBAN As Global.System.Data.DataColumn

        Private columnBIC As Global.System.Data.DataColumn

        Private columnBANK_NUMMER As Global.System.Data.DataColumn

        Private columnBANK_LANG As Global.System.Data.DataColumn

        Private columnBANK_KURZ As Global.System.Data.DataColumn

        Private columnRTF_BERICHTINFO As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function Addwfp_REP_ADR_Mandant_SELRow( _
                    ByVal GUID As System.Guid,  _
                    ByVal NUMMER As String,  _
                    ByVal ID_ACL As Integer,  _
                    ByVal ACL As String,  _
                    ByVal ACLKURZ As String,  _
                    ByVal ACLLANG As String,  _
                    ByVal ID_ACL_ORG As Integer,  _
                    ByVal ACL_ORGKURZ As String,  _
                    ByVal ACL_ORGLANG As String,  _
                    ByVal USERSKURZ As String,  _
                    ByVal USERS_ANDKURZ As String,  _
                    ByVal DATUM As Date,  _
                    ByVal DATUM_ANDERUNG As Date,  _
                    ByVal UNZULASSIG As Boolean,  _
                    ByVal MATCHCODE As String,  _
                    ByVal KURZBEZEICHNUNG As String,  _
                    ByVal FIRMA As String,  _
                    ByVal ANREDE As String,  _
                    ByVal VORNAME As String,  _
                    ByVal NAME As String,  _
                    ByVal ORTTEIL As String,  _
                    ByVal STRASSE As String,  _
                    ByVal PLZ As String,  _
                    ByVal ORT As String,  _
                    ByVal ADRESSE As String,  _
                    ByVal FULL_ADR As String,  _
                    ByVal ID_T_NATIONEN As Integer,  _
                    ByVal T_NATIONENKURZ_INTER As String,  _
                    ByVal T_NATIONENKURZ_NATIO As String,  _
                    ByVal T_NATIONENLANG As String,  _
                    ByVal ID_T_BUNDESLAND As Integer,  _
                    ByVal T_BUNDESLANDKURZ As String,  _
                    ByVal T_BUNDESLANDLANG As String,  _
                    ByVal ID_T_LANDKREIS As Integer,  _
                    ByVal T_LANDKREISNUMMER As String,  _
                    ByVal T_LANDKREISKURZ As String,  _
                    ByVal T_LANDKREISLANG As String,  _
                    ByVal STRASSE_LI As String,  _
                    ByVal PLZ_LI As String,  _
                    ByVal ORT_LI As String,  _
                    ByVal ID_T_NATIONEN_LI As Integer,  _
                    ByVal T_NATIONEN_LIKURZ_INTER As String,  _
                    ByVal T_NATIONEN_LIKURZ_NATIO As String,  _
                    ByVal T_NATIONEN_LILANG As String,  _
                    ByVal TELEFON As String,  _
                    ByVal TELEFAX As String,  _
                    ByVal MOBIL As String,  _
                    ByVal EMAIL As String,  _
                    ByVal INTERNET As String,  _
                    ByVal SOCIALMEDIA As String,  _
                    ByVal VOIP As String,  _
                    ByVal GEBURTSDATUM As Date,  _
                    ByVal BEMERKUNG As String,  _
                    ByVal IST_BANKEINZUG_BEITRAG As Boolean,  _
                    ByVal IST_RECHNUNG_BEITRAG As Boolean,  _
                    ByVal IST_BANK_EINZUG As Boolean,  _
                    ByVal IST_BANK_UEBERW As Boolean,  _
                    ByVal IST_KLEINMENGEN As Boolean,  _
                    ByVal NL_GUID_WEBFIRMA As System.Guid,  _
                    ByVal ID_KONTO_DEBITOR As Integer,  _
                    ByVal KONTO_DEBITORNUMMER As String,  _
                    ByVal KONTO_DEBITORKURZ As String,  _
                    ByVal KONTO_DEBITORLANG As String,  _
                    ByVal ID_KONTO_KREDITOR As Integer,  _
                    ByVal KONTO_KREDITORNUMMER As String,  _
                    ByVal KONTO_KREDITORKURZ As String,  _
                    ByVal KONTO_KREDITORLANG As String,  _
                    ByVal FIBU_DEBITORKONTO As String,  _
                    ByVal FIBU_KREDITORKONTO As String,  _
                    ByVal SKONTOTAGE1 As Decimal,  _
                    ByVal SKONTO1 As Decimal,  _
                    ByVal SKONTOTAGE2 As Decimal,  _
                    ByVal SKONTO2 As Decimal,  _
                    ByVal NETTOTAGE As Decimal,  _
                    ByVal LOGO() As Byte,  _
                    ByVal ID_USERS As Integer,  _
                    ByVal ID_USERS_ANDERUNG As Integer,  _
                    ByVal UID_NUMMER As String,  _
                    ByVal STEUERNUMMER As String,  _
                    ByVal BANK_KONTO As String,  _
                    ByVal IBAN As String,  _
                    ByVal BIC As String,  _
                    ByVal BANK_NUMMER As String,  _
                    ByVal BANK_LANG As String,  _
                    ByVal BANK_KURZ As String,  _
                    ByVal RTF_BERICHTINFO As String) As wfp_REP_ADR_Mandant_SELRow
            Dim rowwfp_REP_ADR_Mandant_SELRow As wfp_REP_ADR_Mandant_SELRow = CType(Me.NewRow,wfp_REP_ADR_Mandant_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, GUID, NUMMER, ID_ACL, ACL, ACLKURZ, ACLLANG, ID_ACL_ORG, ACL_ORGKURZ, ACL_ORGLANG, USERSKURZ, USERS_ANDKURZ, DATUM, DATUM_ANDERUNG, UNZULASSIG, MATCHCODE, KURZBEZEICHNUNG, FIRMA, ANREDE, VORNAME, NAME, ORTTEIL, STRASSE, PLZ, ORT, ADRESSE, FULL_ADR, ID_T_NATIONEN, T_NATIONENKURZ_INTER, T_NATIONENKURZ_NATIO, T_NATIONENLANG, ID_T_BUNDESLAND, T_BUNDESLANDKURZ, T_BUNDESLANDLANG, ID_T_LANDKREIS, T_LANDKREISNUMMER, T_LANDKREISKURZ, T_LANDKREISLANG, STRASSE_LI, PLZ_LI, ORT_LI, ID_T_NATIONEN_LI, T_NATIONEN_LIKURZ_INTER, T_NATIONEN_LIKURZ_NATIO, T_NATIONEN_LILANG, TELEFON, TELEFAX, MOBIL, EMAIL, INTERNET, SOCIALMEDIA, VOIP, GEBURTSDATUM, BEMERKUNG, IST_BANKEINZUG_BEITRAG, IST_RECHNUNG_BEITRAG, IST_BANK_EINZUG, IST_BANK_UEBERW, IST_KLEINMENGEN, NL_GUID_WEBFIRMA, ID_KONTO_DEBITOR, KONTO_DEBITORNUMMER, KONTO_DEBITORKURZ, KONTO_DEBITORLANG, ID_KONTO_KREDITOR, KONTO_KREDITORNUMMER, KONTO_KREDITORKURZ, KONTO_KREDITORLANG, FIBU_DEBITORKONTO, FIBU_KREDITORKONTO, SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2, NETTOTAGE, LOGO, ID_USERS, ID_USERS_ANDERUNG, UID_NUMMER, STEUERNUMMER, BANK_KONTO, IBAN, BIC, BANK_NUMMER, BANK_LANG, BANK_KURZ, RTF_BERICHTINFO}
            rowwfp_REP_ADR_Mandant_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_ADR_Mandant_SELRow)
            Return rowwfp_REP_ADR_Mandant_SELRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As wfp_REP_ADR_Mandant_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),wfp_REP_ADR_Mandant_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_ADR_Mandant_SELDataTable = CType(MyBase.Clone,wfp_REP_ADR_Mandant_SELDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_ADR_Mandant_SELDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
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
            Me.columnSTEUERNUMMER = MyBase.Columns("STEUERNUMMER")
            Me.columnBANK_KONTO = MyBase.Columns("BANK_KONTO")
            Me.columnIBAN = MyBase.Columns("IBAN")
            Me.columnBIC = MyBase.Columns("BIC")
            Me.columnBANK_NUMMER = MyBase.Columns("BANK_NUMMER")
            Me.columnBANK_LANG = MyBase.Columns("BANK_LANG")
            Me.columnBANK_KURZ = MyBase.Columns("BANK_KURZ")
            Me.columnRTF_BERICHTINFO = MyBase.Columns("RTF_BERICHTINFO")
        End Sub

    End Class

End Class
