Partial Public Class dsBM
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_MANDANT_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_ADR_MANDANT_SELRow)
        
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
            Me.columnAKADEMISCHER_TITEL = MyBase.Columns("AKADEMISCHER_TITEL")
            Me.columnNAMENSZUSATZ = MyBase.Columns("NAMENSZUSATZ")
            Me.columnRECHNUNG_EMAIL = MyBase.Columns("RECHNUNG_EMAIL")
            Me.columnTECH_EMAIL = MyBase.Columns("TECH_EMAIL")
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
        End Sub
        
    End Class
    
End Class
