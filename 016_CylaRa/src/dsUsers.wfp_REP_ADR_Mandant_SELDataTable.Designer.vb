Partial Public Class dsUsers
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_ADR_Mandant_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_ADR_Mandant_SELRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_Mandant_SELRowChanging As wfp_REP_ADR_Mandant_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_Mandant_SELRowChanged As wfp_REP_ADR_Mandant_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_Mandant_SELRowDeleting As wfp_REP_ADR_Mandant_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_Mandant_SELRowDeleted As wfp_REP_ADR_Mandant_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_ADR_Mandant_SELRow(ByVal row As wfp_REP_ADR_Mandant_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
                    ByVal AKADEMISCHER_TITEL As String,  _
                    ByVal NAMENSZUSATZ As String,  _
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
                    ByVal RECHNUNG_EMAIL As String,  _
                    ByVal TECH_EMAIL As String,  _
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
                    ByVal ID_T_KAT_PREISE As Integer,  _
                    ByVal T_KAT_PREISE_KURZ As String,  _
                    ByVal T_KAT_PREISE_LANG As String,  _
                    ByVal ID_T_MWST As Integer,  _
                    ByVal T_MWST_KURZ As String,  _
                    ByVal T_MWST_LANG As String,  _
                    ByVal ID_T_ZAHLART_AUSGANGSRECH As Integer,  _
                    ByVal T_ZAHLART_AUSGANGSRECH_KURZ As String,  _
                    ByVal T_ZAHLART_AUSGANGSRECH_LANG As String,  _
                    ByVal ID_T_ZAHLART_EINGANGSRECH As Integer,  _
                    ByVal T_ZAHLART_EINGANGSRECH_KURZ As String,  _
                    ByVal T_ZAHLART_EINGANGSRECH_LANG As String,  _
                    ByVal IST_LOGISTIKKOORDINATOR As Boolean,  _
                    ByVal IST_ANLIEFERBESTAETIGUNG As Boolean,  _
                    ByVal FREIDATUM1 As Date,  _
                    ByVal FREIDATUM2 As Date,  _
                    ByVal FREIDATUM3 As Date,  _
                    ByVal FREIDATUM4 As Date,  _
                    ByVal FREIDATUM5 As Date,  _
                    ByVal FREITEXT1 As String,  _
                    ByVal FREITEXT2 As String,  _
                    ByVal FREITEXT3 As String,  _
                    ByVal FREITEXT4 As String,  _
                    ByVal FREITEXT5 As String,  _
                    ByVal FREINUM1 As Decimal,  _
                    ByVal FREINUM2 As Decimal,  _
                    ByVal FREINUM3 As Decimal,  _
                    ByVal FREINUM4 As Decimal,  _
                    ByVal FREINUM5 As Decimal,  _
                    ByVal FREINUM6 As Decimal,  _
                    ByVal FREINUM7 As Decimal,  _
                    ByVal FREINUM8 As Decimal,  _
                    ByVal FREINUM9 As Decimal,  _
                    ByVal FREINUM10 As Decimal,  _
                    ByVal FREIBIT1 As Boolean,  _
                    ByVal FREIBIT2 As Boolean,  _
                    ByVal FREIBIT3 As Boolean,  _
                    ByVal FREIBIT4 As Boolean,  _
                    ByVal FREIBIT5 As Boolean,  _
                    ByVal FREITEXT6 As String,  _
                    ByVal FREITEXT7 As String,  _
                    ByVal FREITEXT8 As String,  _
                    ByVal FREITEXT9 As String,  _
                    ByVal FREITEXT10 As String,  _
                    ByVal ID_T_RELTABLE1 As Integer,  _
                    ByVal T_RELTABLE1_KURZ As String,  _
                    ByVal T_RELTABLE1_LANG As String,  _
                    ByVal ID_T_RELTABLE2 As Integer,  _
                    ByVal T_RELTABLE2_KURZ As String,  _
                    ByVal T_RELTABLE2_LANG As String,  _
                    ByVal ID_T_RELTABLE3 As Integer,  _
                    ByVal T_RELTABLE3_KURZ As String,  _
                    ByVal T_RELTABLE3_LANG As String,  _
                    ByVal ID_T_RELTABLE4 As Integer,  _
                    ByVal T_RELTABLE4_KURZ As String,  _
                    ByVal T_RELTABLE4_LANG As String,  _
                    ByVal ID_T_RELTABLE5 As Integer,  _
                    ByVal T_RELTABLE5_KURZ As String,  _
                    ByVal T_RELTABLE5_LANG As String,  _
                    ByVal RTF_BERICHTINFO As String,  _
                    ByVal RTF_BERICHTINFO_KOPF As String,  _
                    ByVal RTF_BERICHTINFO_FUSS As String) As wfp_REP_ADR_Mandant_SELRow
            Dim rowwfp_REP_ADR_Mandant_SELRow As wfp_REP_ADR_Mandant_SELRow = CType(Me.NewRow,wfp_REP_ADR_Mandant_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, GUID, NUMMER, ID_ACL, ACL, ACLKURZ, ACLLANG, ID_ACL_ORG, ACL_ORGKURZ, ACL_ORGLANG, USERSKURZ, USERS_ANDKURZ, DATUM, DATUM_ANDERUNG, UNZULASSIG, MATCHCODE, AKADEMISCHER_TITEL, NAMENSZUSATZ, KURZBEZEICHNUNG, FIRMA, ANREDE, VORNAME, NAME, ORTTEIL, STRASSE, PLZ, ORT, ADRESSE, FULL_ADR, ID_T_NATIONEN, T_NATIONENKURZ_INTER, T_NATIONENKURZ_NATIO, T_NATIONENLANG, ID_T_BUNDESLAND, T_BUNDESLANDKURZ, T_BUNDESLANDLANG, ID_T_LANDKREIS, T_LANDKREISNUMMER, T_LANDKREISKURZ, T_LANDKREISLANG, STRASSE_LI, PLZ_LI, ORT_LI, ID_T_NATIONEN_LI, T_NATIONEN_LIKURZ_INTER, T_NATIONEN_LIKURZ_NATIO, T_NATIONEN_LILANG, TELEFON, TELEFAX, MOBIL, EMAIL, INTERNET, SOCIALMEDIA, VOIP, RECHNUNG_EMAIL, TECH_EMAIL, GEBURTSDATUM, BEMERKUNG, IST_BANKEINZUG_BEITRAG, IST_RECHNUNG_BEITRAG, IST_BANK_EINZUG, IST_BANK_UEBERW, IST_KLEINMENGEN, NL_GUID_WEBFIRMA, ID_KONTO_DEBITOR, KONTO_DEBITORNUMMER, KONTO_DEBITORKURZ, KONTO_DEBITORLANG, ID_KONTO_KREDITOR, KONTO_KREDITORNUMMER, KONTO_KREDITORKURZ, KONTO_KREDITORLANG, FIBU_DEBITORKONTO, FIBU_KREDITORKONTO, SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2, NETTOTAGE, LOGO, ID_USERS, ID_USERS_ANDERUNG, UID_NUMMER, STEUERNUMMER, BANK_KONTO, IBAN, BIC, BANK_NUMMER, BANK_LANG, BANK_KURZ, ID_T_KAT_PREISE, T_KAT_PREISE_KURZ, T_KAT_PREISE_LANG, ID_T_MWST, T_MWST_KURZ, T_MWST_LANG, ID_T_ZAHLART_AUSGANGSRECH, T_ZAHLART_AUSGANGSRECH_KURZ, T_ZAHLART_AUSGANGSRECH_LANG, ID_T_ZAHLART_EINGANGSRECH, T_ZAHLART_EINGANGSRECH_KURZ, T_ZAHLART_EINGANGSRECH_LANG, IST_LOGISTIKKOORDINATOR, IST_ANLIEFERBESTAETIGUNG, FREIDATUM1, FREIDATUM2, FREIDATUM3, FREIDATUM4, FREIDATUM5, FREITEXT1, FREITEXT2, FREITEXT3, FREITEXT4, FREITEXT5, FREINUM1, FREINUM2, FREINUM3, FREINUM4, FREINUM5, FREINUM6, FREINUM7, FREINUM8, FREINUM9, FREINUM10, FREIBIT1, FREIBIT2, FREIBIT3, FREIBIT4, FREIBIT5, FREITEXT6, FREITEXT7, FREITEXT8, FREITEXT9, FREITEXT10, ID_T_RELTABLE1, T_RELTABLE1_KURZ, T_RELTABLE1_LANG, ID_T_RELTABLE2, T_RELTABLE2_KURZ, T_RELTABLE2_LANG, ID_T_RELTABLE3, T_RELTABLE3_KURZ, T_RELTABLE3_LANG, ID_T_RELTABLE4, T_RELTABLE4_KURZ, T_RELTABLE4_LANG, ID_T_RELTABLE5, T_RELTABLE5_KURZ, T_RELTABLE5_LANG, RTF_BERICHTINFO, RTF_BERICHTINFO_KOPF, RTF_BERICHTINFO_FUSS}
            rowwfp_REP_ADR_Mandant_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_ADR_Mandant_SELRow)
            Return rowwfp_REP_ADR_Mandant_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_ADR_Mandant_SELDataTable = CType(MyBase.Clone,wfp_REP_ADR_Mandant_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_ADR_Mandant_SELDataTable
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
            Me.columnAKADEMISCHER_TITEL = MyBase.Columns("AKADEMISCHER_TITEL")
            Me.columnNAMENSZUSATZ = MyBase.Columns("NAMENSZUSATZ")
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
            Me.columnRECHNUNG_EMAIL = MyBase.Columns("RECHNUNG_EMAIL")
            Me.columnTECH_EMAIL = MyBase.Columns("TECH_EMAIL")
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
            Me.columnID_T_KAT_PREISE = MyBase.Columns("ID_T_KAT_PREISE")
            Me.columnT_KAT_PREISE_KURZ = MyBase.Columns("T_KAT_PREISE_KURZ")
            Me.columnT_KAT_PREISE_LANG = MyBase.Columns("T_KAT_PREISE_LANG")
            Me.columnID_T_MWST = MyBase.Columns("ID_T_MWST")
            Me.columnT_MWST_KURZ = MyBase.Columns("T_MWST_KURZ")
            Me.columnT_MWST_LANG = MyBase.Columns("T_MWST_LANG")
            Me.columnID_T_ZAHLART_AUSGANGSRECH = MyBase.Columns("ID_T_ZAHLART_AUSGANGSRECH")
            Me.columnT_ZAHLART_AUSGANGSRECH_KURZ = MyBase.Columns("T_ZAHLART_AUSGANGSRECH_KURZ")
            Me.columnT_ZAHLART_AUSGANGSRECH_LANG = MyBase.Columns("T_ZAHLART_AUSGANGSRECH_LANG")
            Me.columnID_T_ZAHLART_EINGANGSRECH = MyBase.Columns("ID_T_ZAHLART_EINGANGSRECH")
            Me.columnT_ZAHLART_EINGANGSRECH_KURZ = MyBase.Columns("T_ZAHLART_EINGANGSRECH_KURZ")
            Me.columnT_ZAHLART_EINGANGSRECH_LANG = MyBase.Columns("T_ZAHLART_EINGANGSRECH_LANG")
            Me.columnIST_LOGISTIKKOORDINATOR = MyBase.Columns("IST_LOGISTIKKOORDINATOR")
            Me.columnIST_ANLIEFERBESTAETIGUNG = MyBase.Columns("IST_ANLIEFERBESTAETIGUNG")
            Me.columnFREIDATUM1 = MyBase.Columns("FREIDATUM1")
            Me.columnFREIDATUM2 = MyBase.Columns("FREIDATUM2")
            Me.columnFREIDATUM3 = MyBase.Columns("FREIDATUM3")
            Me.columnFREIDATUM4 = MyBase.Columns("FREIDATUM4")
            Me.columnFREIDATUM5 = MyBase.Columns("FREIDATUM5")
            Me.columnFREITEXT1 = MyBase.Columns("FREITEXT1")
            Me.columnFREITEXT2 = MyBase.Columns("FREITEXT2")
            Me.columnFREITEXT3 = MyBase.Columns("FREITEXT3")
            Me.columnFREITEXT4 = MyBase.Columns("FREITEXT4")
            Me.columnFREITEXT5 = MyBase.Columns("FREITEXT5")
            Me.columnFREINUM1 = MyBase.Columns("FREINUM1")
            Me.columnFREINUM2 = MyBase.Columns("FREINUM2")
            Me.columnFREINUM3 = MyBase.Columns("FREINUM3")
            Me.columnFREINUM4 = MyBase.Columns("FREINUM4")
            Me.columnFREINUM5 = MyBase.Columns("FREINUM5")
            Me.columnFREINUM6 = MyBase.Columns("FREINUM6")
            Me.columnFREINUM7 = MyBase.Columns("FREINUM7")
            Me.columnFREINUM8 = MyBase.Columns("FREINUM8")
            Me.columnFREINUM9 = MyBase.Columns("FREINUM9")
            Me.columnFREINUM10 = MyBase.Columns("FREINUM10")
            Me.columnFREIBIT1 = MyBase.Columns("FREIBIT1")
            Me.columnFREIBIT2 = MyBase.Columns("FREIBIT2")
            Me.columnFREIBIT3 = MyBase.Columns("FREIBIT3")
            Me.columnFREIBIT4 = MyBase.Columns("FREIBIT4")
            Me.columnFREIBIT5 = MyBase.Columns("FREIBIT5")
            Me.columnFREITEXT6 = MyBase.Columns("FREITEXT6")
            Me.columnFREITEXT7 = MyBase.Columns("FREITEXT7")
            Me.columnFREITEXT8 = MyBase.Columns("FREITEXT8")
            Me.columnFREITEXT9 = MyBase.Columns("FREITEXT9")
            Me.columnFREITEXT10 = MyBase.Columns("FREITEXT10")
            Me.columnID_T_RELTABLE1 = MyBase.Columns("ID_T_RELTABLE1")
            Me.columnT_RELTABLE1_KURZ = MyBase.Columns("T_RELTABLE1_KURZ")
            Me.columnT_RELTABLE1_LANG = MyBase.Columns("T_RELTABLE1_LANG")
            Me.columnID_T_RELTABLE2 = MyBase.Columns("ID_T_RELTABLE2")
            Me.columnT_RELTABLE2_KURZ = MyBase.Columns("T_RELTABLE2_KURZ")
            Me.columnT_RELTABLE2_LANG = MyBase.Columns("T_RELTABLE2_LANG")
            Me.columnID_T_RELTABLE3 = MyBase.Columns("ID_T_RELTABLE3")
            Me.columnT_RELTABLE3_KURZ = MyBase.Columns("T_RELTABLE3_KURZ")
            Me.columnT_RELTABLE3_LANG = MyBase.Columns("T_RELTABLE3_LANG")
            Me.columnID_T_RELTABLE4 = MyBase.Columns("ID_T_RELTABLE4")
            Me.columnT_RELTABLE4_KURZ = MyBase.Columns("T_RELTABLE4_KURZ")
            Me.columnT_RELTABLE4_LANG = MyBase.Columns("T_RELTABLE4_LANG")
            Me.columnID_T_RELTABLE5 = MyBase.Columns("ID_T_RELTABLE5")
            Me.columnT_RELTABLE5_KURZ = MyBase.Columns("T_RELTABLE5_KURZ")
            Me.columnT_RELTABLE5_LANG = MyBase.Columns("T_RELTABLE5_LANG")
            Me.columnRTF_BERICHTINFO = MyBase.Columns("RTF_BERICHTINFO")
            Me.columnRTF_BERICHTINFO_KOPF = MyBase.Columns("RTF_BERICHTINFO_KOPF")
            Me.columnRTF_BERICHTINFO_FUSS = MyBase.Columns("RTF_BERICHTINFO_FUSS")
        End Sub
        
    End Class
    
End Class
