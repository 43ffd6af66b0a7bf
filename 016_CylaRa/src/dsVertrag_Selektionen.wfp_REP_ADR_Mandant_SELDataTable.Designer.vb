Imports System.Data.SqlClient
Imports System.Xml.Schema
Imports System.Xml.Serialization

Imports DevExpress.Data

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements IDisplayNameProvider
    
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
        
        Private columnAKADEMISCHER_TITEL As Global.System.Data.DataColumn
        
        Private columnNAMENSZUSATZ As Global.System.Data.DataColumn
        
        Private columnRECHNUNG_EMAIL As Global.System.Data.DataColumn
        
        Private columnTECH_EMAIL As Global.System.Data.DataColumn
        
        Private columnID_T_KAT_PREISE As Global.System.Data.DataColumn
        
        Private columnT_KAT_PREISE_KURZ As Global.System.Data.DataColumn
        
        Private columnT_KAT_PREISE_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_MWST As Global.System.Data.DataColumn
        
        Private columnT_MWST_KURZ As Global.System.Data.DataColumn
        
        Private columnT_MWST_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_ZAHLART_AUSGANGSRECH As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_AUSGANGSRECH_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_AUSGANGSRECH_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_ZAHLART_EINGANGSRECH As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_EINGANGSRECH_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_EINGANGSRECH_LANG As Global.System.Data.DataColumn
        
        Private columnIST_LOGISTIKKOORDINATOR As Global.System.Data.DataColumn
        
        Private columnIST_ANLIEFERBESTAETIGUNG As Global.System.Data.DataColumn
        
        Private columnFREIDATUM1 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM2 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM3 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM4 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM5 As Global.System.Data.DataColumn
        
        Private columnFREITEXT1 As Global.System.Data.DataColumn
        
        Private columnFREITEXT2 As Global.System.Data.DataColumn
        
        Private columnFREITEXT3 As Global.System.Data.DataColumn
        
        Private columnFREITEXT4 As Global.System.Data.DataColumn
        
        Private columnFREITEXT5 As Global.System.Data.DataColumn
        
        Private columnFREINUM1 As Global.System.Data.DataColumn
        
        Private columnFREINUM2 As Global.System.Data.DataColumn
        
        Private columnFREINUM3 As Global.System.Data.DataColumn
        
        Private columnFREINUM4 As Global.System.Data.DataColumn
        
        Private columnFREINUM5 As Global.System.Data.DataColumn
        
        Private columnFREINUM6 As Global.System.Data.DataColumn
        
        Private columnFREINUM7 As Global.System.Data.DataColumn
        
        Private columnFREINUM8 As Global.System.Data.DataColumn
        
        Private columnFREINUM9 As Global.System.Data.DataColumn
        
        Private columnFREINUM10 As Global.System.Data.DataColumn
        
        Private columnFREIBIT1 As Global.System.Data.DataColumn
        
        Private columnFREIBIT2 As Global.System.Data.DataColumn
        
        Private columnFREIBIT3 As Global.System.Data.DataColumn
        
        Private columnFREIBIT4 As Global.System.Data.DataColumn
        
        Private columnFREIBIT5 As Global.System.Data.DataColumn
        
        Private columnFREITEXT6 As Global.System.Data.DataColumn
        
        Private columnFREITEXT7 As Global.System.Data.DataColumn
        
        Private columnFREITEXT8 As Global.System.Data.DataColumn
        
        Private columnFREITEXT9 As Global.System.Data.DataColumn
        
        Private columnFREITEXT10 As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE1 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE2 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE3 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE4 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE5 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_LANG As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = Me.Columns("ID")
            Me.columnGUID = Me.Columns("GUID")
            Me.columnNUMMER = Me.Columns("NUMMER")
            Me.columnID_ACL = Me.Columns("ID_ACL")
            Me.columnACL = Me.Columns("ACL")
            Me.columnACLKURZ = Me.Columns("ACLKURZ")
            Me.columnACLLANG = Me.Columns("ACLLANG")
            Me.columnID_ACL_ORG = Me.Columns("ID_ACL_ORG")
            Me.columnACL_ORGKURZ = Me.Columns("ACL_ORGKURZ")
            Me.columnACL_ORGLANG = Me.Columns("ACL_ORGLANG")
            Me.columnUSERSKURZ = Me.Columns("USERSKURZ")
            Me.columnUSERS_ANDKURZ = Me.Columns("USERS_ANDKURZ")
            Me.columnDATUM = Me.Columns("DATUM")
            Me.columnDATUM_ANDERUNG = Me.Columns("DATUM_ANDERUNG")
            Me.columnUNZULASSIG = Me.Columns("UNZULASSIG")
            Me.columnMATCHCODE = Me.Columns("MATCHCODE")
            Me.columnKURZBEZEICHNUNG = Me.Columns("KURZBEZEICHNUNG")
            Me.columnFIRMA = Me.Columns("FIRMA")
            Me.columnANREDE = Me.Columns("ANREDE")
            Me.columnVORNAME = Me.Columns("VORNAME")
            Me.columnNAME = Me.Columns("NAME")
            Me.columnORTTEIL = Me.Columns("ORTTEIL")
            Me.columnSTRASSE = Me.Columns("STRASSE")
            Me.columnPLZ = Me.Columns("PLZ")
            Me.columnORT = Me.Columns("ORT")
            Me.columnADRESSE = Me.Columns("ADRESSE")
            Me.columnFULL_ADR = Me.Columns("FULL_ADR")
            Me.columnID_T_NATIONEN = Me.Columns("ID_T_NATIONEN")
            Me.columnT_NATIONENKURZ_INTER = Me.Columns("T_NATIONENKURZ_INTER")
            Me.columnT_NATIONENKURZ_NATIO = Me.Columns("T_NATIONENKURZ_NATIO")
            Me.columnT_NATIONENLANG = Me.Columns("T_NATIONENLANG")
            Me.columnID_T_BUNDESLAND = Me.Columns("ID_T_BUNDESLAND")
            Me.columnT_BUNDESLANDKURZ = Me.Columns("T_BUNDESLANDKURZ")
            Me.columnT_BUNDESLANDLANG = Me.Columns("T_BUNDESLANDLANG")
            Me.columnID_T_LANDKREIS = Me.Columns("ID_T_LANDKREIS")
            Me.columnT_LANDKREISNUMMER = Me.Columns("T_LANDKREISNUMMER")
            Me.columnT_LANDKREISKURZ = Me.Columns("T_LANDKREISKURZ")
            Me.columnT_LANDKREISLANG = Me.Columns("T_LANDKREISLANG")
            Me.columnSTRASSE_LI = Me.Columns("STRASSE_LI")
            Me.columnPLZ_LI = Me.Columns("PLZ_LI")
            Me.columnORT_LI = Me.Columns("ORT_LI")
            Me.columnID_T_NATIONEN_LI = Me.Columns("ID_T_NATIONEN_LI")
            Me.columnT_NATIONEN_LIKURZ_INTER = Me.Columns("T_NATIONEN_LIKURZ_INTER")
            Me.columnT_NATIONEN_LIKURZ_NATIO = Me.Columns("T_NATIONEN_LIKURZ_NATIO")
            Me.columnT_NATIONEN_LILANG = Me.Columns("T_NATIONEN_LILANG")
            Me.columnTELEFON = Me.Columns("TELEFON")
            Me.columnTELEFAX = Me.Columns("TELEFAX")
            Me.columnMOBIL = Me.Columns("MOBIL")
            Me.columnEMAIL = Me.Columns("EMAIL")
            Me.columnINTERNET = Me.Columns("INTERNET")
            Me.columnSOCIALMEDIA = Me.Columns("SOCIALMEDIA")
            Me.columnVOIP = Me.Columns("VOIP")
            Me.columnGEBURTSDATUM = Me.Columns("GEBURTSDATUM")
            Me.columnBEMERKUNG = Me.Columns("BEMERKUNG")
            Me.columnIST_BANKEINZUG_BEITRAG = Me.Columns("IST_BANKEINZUG_BEITRAG")
            Me.columnIST_RECHNUNG_BEITRAG = Me.Columns("IST_RECHNUNG_BEITRAG")
            Me.columnIST_BANK_EINZUG = Me.Columns("IST_BANK_EINZUG")
            Me.columnIST_BANK_UEBERW = Me.Columns("IST_BANK_UEBERW")
            Me.columnIST_KLEINMENGEN = Me.Columns("IST_KLEINMENGEN")
            Me.columnNL_GUID_WEBFIRMA = Me.Columns("NL_GUID_WEBFIRMA")
            Me.columnID_KONTO_DEBITOR = Me.Columns("ID_KONTO_DEBITOR")
            Me.columnKONTO_DEBITORNUMMER = Me.Columns("KONTO_DEBITORNUMMER")
            Me.columnKONTO_DEBITORKURZ = Me.Columns("KONTO_DEBITORKURZ")
            Me.columnKONTO_DEBITORLANG = Me.Columns("KONTO_DEBITORLANG")
            Me.columnID_KONTO_KREDITOR = Me.Columns("ID_KONTO_KREDITOR")
            Me.columnKONTO_KREDITORNUMMER = Me.Columns("KONTO_KREDITORNUMMER")
            Me.columnKONTO_KREDITORKURZ = Me.Columns("KONTO_KREDITORKURZ")
            Me.columnKONTO_KREDITORLANG = Me.Columns("KONTO_KREDITORLANG")
            Me.columnFIBU_DEBITORKONTO = Me.Columns("FIBU_DEBITORKONTO")
            Me.columnFIBU_KREDITORKONTO = Me.Columns("FIBU_KREDITORKONTO")
            Me.columnSKONTOTAGE1 = Me.Columns("SKONTOTAGE1")
            Me.columnSKONTO1 = Me.Columns("SKONTO1")
            Me.columnSKONTOTAGE2 = Me.Columns("SKONTOTAGE2")
            Me.columnSKONTO2 = Me.Columns("SKONTO2")
            Me.columnNETTOTAGE = Me.Columns("NETTOTAGE")
            Me.columnLOGO = Me.Columns("LOGO")
            Me.columnID_USERS = Me.Columns("ID_USERS")
            Me.columnID_USERS_ANDERUNG = Me.Columns("ID_USERS_ANDERUNG")
            Me.columnUID_NUMMER = Me.Columns("UID_NUMMER")
            Me.columnSTEUERNUMMER = Me.Columns("STEUERNUMMER")
            Me.columnBANK_KONTO = Me.Columns("BANK_KONTO")
            Me.columnIBAN = Me.Columns("IBAN")
            Me.columnBIC = Me.Columns("BIC")
            Me.columnBANK_NUMMER = Me.Columns("BANK_NUMMER")
            Me.columnBANK_LANG = Me.Columns("BANK_LANG")
            Me.columnBANK_KURZ = Me.Columns("BANK_KURZ")
            Me.columnRTF_BERICHTINFO = Me.Columns("RTF_BERICHTINFO")
            Me.columnAKADEMISCHER_TITEL = Me.Columns("AKADEMISCHER_TITEL")
            Me.columnNAMENSZUSATZ = Me.Columns("NAMENSZUSATZ")
            Me.columnRECHNUNG_EMAIL = Me.Columns("RECHNUNG_EMAIL")
            Me.columnTECH_EMAIL = Me.Columns("TECH_EMAIL")
            Me.columnID_T_KAT_PREISE = Me.Columns("ID_T_KAT_PREISE")
            Me.columnT_KAT_PREISE_KURZ = Me.Columns("T_KAT_PREISE_KURZ")
            Me.columnT_KAT_PREISE_LANG = Me.Columns("T_KAT_PREISE_LANG")
            Me.columnID_T_MWST = Me.Columns("ID_T_MWST")
            Me.columnT_MWST_KURZ = Me.Columns("T_MWST_KURZ")
            Me.columnT_MWST_LANG = Me.Columns("T_MWST_LANG")
            Me.columnID_T_ZAHLART_AUSGANGSRECH = Me.Columns("ID_T_ZAHLART_AUSGANGSRECH")
            Me.columnT_ZAHLART_AUSGANGSRECH_KURZ = Me.Columns("T_ZAHLART_AUSGANGSRECH_KURZ")
            Me.columnT_ZAHLART_AUSGANGSRECH_LANG = Me.Columns("T_ZAHLART_AUSGANGSRECH_LANG")
            Me.columnID_T_ZAHLART_EINGANGSRECH = Me.Columns("ID_T_ZAHLART_EINGANGSRECH")
            Me.columnT_ZAHLART_EINGANGSRECH_KURZ = Me.Columns("T_ZAHLART_EINGANGSRECH_KURZ")
            Me.columnT_ZAHLART_EINGANGSRECH_LANG = Me.Columns("T_ZAHLART_EINGANGSRECH_LANG")
            Me.columnIST_LOGISTIKKOORDINATOR = Me.Columns("IST_LOGISTIKKOORDINATOR")
            Me.columnIST_ANLIEFERBESTAETIGUNG = Me.Columns("IST_ANLIEFERBESTAETIGUNG")
            Me.columnFREIDATUM1 = Me.Columns("FREIDATUM1")
            Me.columnFREIDATUM2 = Me.Columns("FREIDATUM2")
            Me.columnFREIDATUM3 = Me.Columns("FREIDATUM3")
            Me.columnFREIDATUM4 = Me.Columns("FREIDATUM4")
            Me.columnFREIDATUM5 = Me.Columns("FREIDATUM5")
            Me.columnFREITEXT1 = Me.Columns("FREITEXT1")
            Me.columnFREITEXT2 = Me.Columns("FREITEXT2")
            Me.columnFREITEXT3 = Me.Columns("FREITEXT3")
            Me.columnFREITEXT4 = Me.Columns("FREITEXT4")
            Me.columnFREITEXT5 = Me.Columns("FREITEXT5")
            Me.columnFREINUM1 = Me.Columns("FREINUM1")
            Me.columnFREINUM2 = Me.Columns("FREINUM2")
            Me.columnFREINUM3 = Me.Columns("FREINUM3")
            Me.columnFREINUM4 = Me.Columns("FREINUM4")
            Me.columnFREINUM5 = Me.Columns("FREINUM5")
            Me.columnFREINUM6 = Me.Columns("FREINUM6")
            Me.columnFREINUM7 = Me.Columns("FREINUM7")
            Me.columnFREINUM8 = Me.Columns("FREINUM8")
            Me.columnFREINUM9 = Me.Columns("FREINUM9")
            Me.columnFREINUM10 = Me.Columns("FREINUM10")
            Me.columnFREIBIT1 = Me.Columns("FREIBIT1")
            Me.columnFREIBIT2 = Me.Columns("FREIBIT2")
            Me.columnFREIBIT3 = Me.Columns("FREIBIT3")
            Me.columnFREIBIT4 = Me.Columns("FREIBIT4")
            Me.columnFREIBIT5 = Me.Columns("FREIBIT5")
            Me.columnFREITEXT6 = Me.Columns("FREITEXT6")
            Me.columnFREITEXT7 = Me.Columns("FREITEXT7")
            Me.columnFREITEXT8 = Me.Columns("FREITEXT8")
            Me.columnFREITEXT9 = Me.Columns("FREITEXT9")
            Me.columnFREITEXT10 = Me.Columns("FREITEXT10")
            Me.columnID_T_RELTABLE1 = Me.Columns("ID_T_RELTABLE1")
            Me.columnT_RELTABLE1_KURZ = Me.Columns("T_RELTABLE1_KURZ")
            Me.columnT_RELTABLE1_LANG = Me.Columns("T_RELTABLE1_LANG")
            Me.columnID_T_RELTABLE2 = Me.Columns("ID_T_RELTABLE2")
            Me.columnT_RELTABLE2_KURZ = Me.Columns("T_RELTABLE2_KURZ")
            Me.columnT_RELTABLE2_LANG = Me.Columns("T_RELTABLE2_LANG")
            Me.columnID_T_RELTABLE3 = Me.Columns("ID_T_RELTABLE3")
            Me.columnT_RELTABLE3_KURZ = Me.Columns("T_RELTABLE3_KURZ")
            Me.columnT_RELTABLE3_LANG = Me.Columns("T_RELTABLE3_LANG")
            Me.columnID_T_RELTABLE4 = Me.Columns("ID_T_RELTABLE4")
            Me.columnT_RELTABLE4_KURZ = Me.Columns("T_RELTABLE4_KURZ")
            Me.columnT_RELTABLE4_LANG = Me.Columns("T_RELTABLE4_LANG")
            Me.columnID_T_RELTABLE5 = Me.Columns("ID_T_RELTABLE5")
            Me.columnT_RELTABLE5_KURZ = Me.Columns("T_RELTABLE5_KURZ")
            Me.columnT_RELTABLE5_LANG = Me.Columns("T_RELTABLE5_LANG")
        End Sub
        
    End Class
    
End Class
