Partial Public Class dsUsers
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_Mandant_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_ADR_Mandant_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnGUID = New Global.System.Data.DataColumn("GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUID)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnID_ACL = New Global.System.Data.DataColumn("ID_ACL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL)
            Me.columnACL = New Global.System.Data.DataColumn("ACL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL)
            Me.columnACLKURZ = New Global.System.Data.DataColumn("ACLKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLKURZ)
            Me.columnACLLANG = New Global.System.Data.DataColumn("ACLLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLLANG)
            Me.columnID_ACL_ORG = New Global.System.Data.DataColumn("ID_ACL_ORG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL_ORG)
            Me.columnACL_ORGKURZ = New Global.System.Data.DataColumn("ACL_ORGKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ORGKURZ)
            Me.columnACL_ORGLANG = New Global.System.Data.DataColumn("ACL_ORGLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ORGLANG)
            Me.columnUSERSKURZ = New Global.System.Data.DataColumn("USERSKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERSKURZ)
            Me.columnUSERS_ANDKURZ = New Global.System.Data.DataColumn("USERS_ANDKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_ANDKURZ)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnDATUM_ANDERUNG = New Global.System.Data.DataColumn("DATUM_ANDERUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG)
            Me.columnUNZULASSIG = New Global.System.Data.DataColumn("UNZULASSIG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNZULASSIG)
            Me.columnMATCHCODE = New Global.System.Data.DataColumn("MATCHCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMATCHCODE)
            Me.columnAKADEMISCHER_TITEL = New Global.System.Data.DataColumn("AKADEMISCHER_TITEL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAKADEMISCHER_TITEL)
            Me.columnNAMENSZUSATZ = New Global.System.Data.DataColumn("NAMENSZUSATZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAMENSZUSATZ)
            Me.columnKURZBEZEICHNUNG = New Global.System.Data.DataColumn("KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZBEZEICHNUNG)
            Me.columnFIRMA = New Global.System.Data.DataColumn("FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRMA)
            Me.columnANREDE = New Global.System.Data.DataColumn("ANREDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANREDE)
            Me.columnVORNAME = New Global.System.Data.DataColumn("VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVORNAME)
            Me.columnNAME = New Global.System.Data.DataColumn("NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnORTTEIL = New Global.System.Data.DataColumn("ORTTEIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORTTEIL)
            Me.columnSTRASSE = New Global.System.Data.DataColumn("STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRASSE)
            Me.columnPLZ = New Global.System.Data.DataColumn("PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ)
            Me.columnORT = New Global.System.Data.DataColumn("ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT)
            Me.columnADRESSE = New Global.System.Data.DataColumn("ADRESSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRESSE)
            Me.columnFULL_ADR = New Global.System.Data.DataColumn("FULL_ADR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFULL_ADR)
            Me.columnID_T_NATIONEN = New Global.System.Data.DataColumn("ID_T_NATIONEN", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NATIONEN)
            Me.columnT_NATIONENKURZ_INTER = New Global.System.Data.DataColumn("T_NATIONENKURZ_INTER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENKURZ_INTER)
            Me.columnT_NATIONENKURZ_NATIO = New Global.System.Data.DataColumn("T_NATIONENKURZ_NATIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENKURZ_NATIO)
            Me.columnT_NATIONENLANG = New Global.System.Data.DataColumn("T_NATIONENLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENLANG)
            Me.columnID_T_BUNDESLAND = New Global.System.Data.DataColumn("ID_T_BUNDESLAND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_BUNDESLAND)
            Me.columnT_BUNDESLANDKURZ = New Global.System.Data.DataColumn("T_BUNDESLANDKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_BUNDESLANDKURZ)
            Me.columnT_BUNDESLANDLANG = New Global.System.Data.DataColumn("T_BUNDESLANDLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_BUNDESLANDLANG)
            Me.columnID_T_LANDKREIS = New Global.System.Data.DataColumn("ID_T_LANDKREIS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_LANDKREIS)
            Me.columnT_LANDKREISNUMMER = New Global.System.Data.DataColumn("T_LANDKREISNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISNUMMER)
            Me.columnT_LANDKREISKURZ = New Global.System.Data.DataColumn("T_LANDKREISKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISKURZ)
            Me.columnT_LANDKREISLANG = New Global.System.Data.DataColumn("T_LANDKREISLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISLANG)
            Me.columnSTRASSE_LI = New Global.System.Data.DataColumn("STRASSE_LI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRASSE_LI)
            Me.columnPLZ_LI = New Global.System.Data.DataColumn("PLZ_LI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ_LI)
            Me.columnORT_LI = New Global.System.Data.DataColumn("ORT_LI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT_LI)
            Me.columnID_T_NATIONEN_LI = New Global.System.Data.DataColumn("ID_T_NATIONEN_LI", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NATIONEN_LI)
            Me.columnT_NATIONEN_LIKURZ_INTER = New Global.System.Data.DataColumn("T_NATIONEN_LIKURZ_INTER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LIKURZ_INTER)
            Me.columnT_NATIONEN_LIKURZ_NATIO = New Global.System.Data.DataColumn("T_NATIONEN_LIKURZ_NATIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LIKURZ_NATIO)
            Me.columnT_NATIONEN_LILANG = New Global.System.Data.DataColumn("T_NATIONEN_LILANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LILANG)
            Me.columnTELEFON = New Global.System.Data.DataColumn("TELEFON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFON)
            Me.columnTELEFAX = New Global.System.Data.DataColumn("TELEFAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFAX)
            Me.columnMOBIL = New Global.System.Data.DataColumn("MOBIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOBIL)
            Me.columnEMAIL = New Global.System.Data.DataColumn("EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEMAIL)
            Me.columnINTERNET = New Global.System.Data.DataColumn("INTERNET", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINTERNET)
            Me.columnSOCIALMEDIA = New Global.System.Data.DataColumn("SOCIALMEDIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSOCIALMEDIA)
            Me.columnVOIP = New Global.System.Data.DataColumn("VOIP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVOIP)
            Me.columnRECHNUNG_EMAIL = New Global.System.Data.DataColumn("RECHNUNG_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRECHNUNG_EMAIL)
            Me.columnTECH_EMAIL = New Global.System.Data.DataColumn("TECH_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTECH_EMAIL)
            Me.columnGEBURTSDATUM = New Global.System.Data.DataColumn("GEBURTSDATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGEBURTSDATUM)
            Me.columnBEMERKUNG = New Global.System.Data.DataColumn("BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG)
            Me.columnIST_BANKEINZUG_BEITRAG = New Global.System.Data.DataColumn("IST_BANKEINZUG_BEITRAG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANKEINZUG_BEITRAG)
            Me.columnIST_RECHNUNG_BEITRAG = New Global.System.Data.DataColumn("IST_RECHNUNG_BEITRAG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_RECHNUNG_BEITRAG)
            Me.columnIST_BANK_EINZUG = New Global.System.Data.DataColumn("IST_BANK_EINZUG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANK_EINZUG)
            Me.columnIST_BANK_UEBERW = New Global.System.Data.DataColumn("IST_BANK_UEBERW", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANK_UEBERW)
            Me.columnIST_KLEINMENGEN = New Global.System.Data.DataColumn("IST_KLEINMENGEN", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_KLEINMENGEN)
            Me.columnNL_GUID_WEBFIRMA = New Global.System.Data.DataColumn("NL_GUID_WEBFIRMA", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNL_GUID_WEBFIRMA)
            Me.columnID_KONTO_DEBITOR = New Global.System.Data.DataColumn("ID_KONTO_DEBITOR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KONTO_DEBITOR)
            Me.columnKONTO_DEBITORNUMMER = New Global.System.Data.DataColumn("KONTO_DEBITORNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORNUMMER)
            Me.columnKONTO_DEBITORKURZ = New Global.System.Data.DataColumn("KONTO_DEBITORKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORKURZ)
            Me.columnKONTO_DEBITORLANG = New Global.System.Data.DataColumn("KONTO_DEBITORLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORLANG)
            Me.columnID_KONTO_KREDITOR = New Global.System.Data.DataColumn("ID_KONTO_KREDITOR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KONTO_KREDITOR)
            Me.columnKONTO_KREDITORNUMMER = New Global.System.Data.DataColumn("KONTO_KREDITORNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORNUMMER)
            Me.columnKONTO_KREDITORKURZ = New Global.System.Data.DataColumn("KONTO_KREDITORKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORKURZ)
            Me.columnKONTO_KREDITORLANG = New Global.System.Data.DataColumn("KONTO_KREDITORLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORLANG)
            Me.columnFIBU_DEBITORKONTO = New Global.System.Data.DataColumn("FIBU_DEBITORKONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIBU_DEBITORKONTO)
            Me.columnFIBU_KREDITORKONTO = New Global.System.Data.DataColumn("FIBU_KREDITORKONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIBU_KREDITORKONTO)
            Me.columnSKONTOTAGE1 = New Global.System.Data.DataColumn("SKONTOTAGE1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE1)
            Me.columnSKONTO1 = New Global.System.Data.DataColumn("SKONTO1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO1)
            Me.columnSKONTOTAGE2 = New Global.System.Data.DataColumn("SKONTOTAGE2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE2)
            Me.columnSKONTO2 = New Global.System.Data.DataColumn("SKONTO2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO2)
            Me.columnNETTOTAGE = New Global.System.Data.DataColumn("NETTOTAGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE)
            Me.columnLOGO = New Global.System.Data.DataColumn("LOGO", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOGO)
            Me.columnID_USERS = New Global.System.Data.DataColumn("ID_USERS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS)
            Me.columnID_USERS_ANDERUNG = New Global.System.Data.DataColumn("ID_USERS_ANDERUNG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_ANDERUNG)
            Me.columnUID_NUMMER = New Global.System.Data.DataColumn("UID_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUID_NUMMER)
            Me.columnSTEUERNUMMER = New Global.System.Data.DataColumn("STEUERNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTEUERNUMMER)
            Me.columnBANK_KONTO = New Global.System.Data.DataColumn("BANK_KONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANK_KONTO)
            Me.columnIBAN = New Global.System.Data.DataColumn("IBAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIBAN)
            Me.columnBIC = New Global.System.Data.DataColumn("BIC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBIC)
            Me.columnBANK_NUMMER = New Global.System.Data.DataColumn("BANK_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANK_NUMMER)
            Me.columnBANK_LANG = New Global.System.Data.DataColumn("BANK_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANK_LANG)
            Me.columnBANK_KURZ = New Global.System.Data.DataColumn("BANK_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANK_KURZ)
            Me.columnID_T_KAT_PREISE = New Global.System.Data.DataColumn("ID_T_KAT_PREISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_KAT_PREISE)
            Me.columnT_KAT_PREISE_KURZ = New Global.System.Data.DataColumn("T_KAT_PREISE_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KAT_PREISE_KURZ)
            Me.columnT_KAT_PREISE_LANG = New Global.System.Data.DataColumn("T_KAT_PREISE_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KAT_PREISE_LANG)
            Me.columnID_T_MWST = New Global.System.Data.DataColumn("ID_T_MWST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_MWST)
            Me.columnT_MWST_KURZ = New Global.System.Data.DataColumn("T_MWST_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MWST_KURZ)
            Me.columnT_MWST_LANG = New Global.System.Data.DataColumn("T_MWST_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MWST_LANG)
            Me.columnID_T_ZAHLART_AUSGANGSRECH = New Global.System.Data.DataColumn("ID_T_ZAHLART_AUSGANGSRECH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_ZAHLART_AUSGANGSRECH)
            Me.columnT_ZAHLART_AUSGANGSRECH_KURZ = New Global.System.Data.DataColumn("T_ZAHLART_AUSGANGSRECH_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZAHLART_AUSGANGSRECH_KURZ)
            Me.columnT_ZAHLART_AUSGANGSRECH_LANG = New Global.System.Data.DataColumn("T_ZAHLART_AUSGANGSRECH_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZAHLART_AUSGANGSRECH_LANG)
            Me.columnID_T_ZAHLART_EINGANGSRECH = New Global.System.Data.DataColumn("ID_T_ZAHLART_EINGANGSRECH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_ZAHLART_EINGANGSRECH)
            Me.columnT_ZAHLART_EINGANGSRECH_KURZ = New Global.System.Data.DataColumn("T_ZAHLART_EINGANGSRECH_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZAHLART_EINGANGSRECH_KURZ)
            Me.columnT_ZAHLART_EINGANGSRECH_LANG = New Global.System.Data.DataColumn("T_ZAHLART_EINGANGSRECH_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZAHLART_EINGANGSRECH_LANG)
            Me.columnIST_LOGISTIKKOORDINATOR = New Global.System.Data.DataColumn("IST_LOGISTIKKOORDINATOR", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_LOGISTIKKOORDINATOR)
            Me.columnIST_ANLIEFERBESTAETIGUNG = New Global.System.Data.DataColumn("IST_ANLIEFERBESTAETIGUNG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_ANLIEFERBESTAETIGUNG)
            Me.columnFREIDATUM1 = New Global.System.Data.DataColumn("FREIDATUM1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM1)
            Me.columnFREIDATUM2 = New Global.System.Data.DataColumn("FREIDATUM2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM2)
            Me.columnFREIDATUM3 = New Global.System.Data.DataColumn("FREIDATUM3", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM3)
            Me.columnFREIDATUM4 = New Global.System.Data.DataColumn("FREIDATUM4", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM4)
            Me.columnFREIDATUM5 = New Global.System.Data.DataColumn("FREIDATUM5", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM5)
            Me.columnFREITEXT1 = New Global.System.Data.DataColumn("FREITEXT1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT1)
            Me.columnFREITEXT2 = New Global.System.Data.DataColumn("FREITEXT2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT2)
            Me.columnFREITEXT3 = New Global.System.Data.DataColumn("FREITEXT3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT3)
            Me.columnFREITEXT4 = New Global.System.Data.DataColumn("FREITEXT4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT4)
            Me.columnFREITEXT5 = New Global.System.Data.DataColumn("FREITEXT5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT5)
            Me.columnFREINUM1 = New Global.System.Data.DataColumn("FREINUM1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM1)
            Me.columnFREINUM2 = New Global.System.Data.DataColumn("FREINUM2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM2)
            Me.columnFREINUM3 = New Global.System.Data.DataColumn("FREINUM3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM3)
            Me.columnFREINUM4 = New Global.System.Data.DataColumn("FREINUM4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM4)
            Me.columnFREINUM5 = New Global.System.Data.DataColumn("FREINUM5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM5)
            Me.columnFREINUM6 = New Global.System.Data.DataColumn("FREINUM6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM6)
            Me.columnFREINUM7 = New Global.System.Data.DataColumn("FREINUM7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM7)
            Me.columnFREINUM8 = New Global.System.Data.DataColumn("FREINUM8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM8)
            Me.columnFREINUM9 = New Global.System.Data.DataColumn("FREINUM9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM9)
            Me.columnFREINUM10 = New Global.System.Data.DataColumn("FREINUM10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM10)
            Me.columnFREIBIT1 = New Global.System.Data.DataColumn("FREIBIT1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT1)
            Me.columnFREIBIT2 = New Global.System.Data.DataColumn("FREIBIT2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT2)
            Me.columnFREIBIT3 = New Global.System.Data.DataColumn("FREIBIT3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT3)
            Me.columnFREIBIT4 = New Global.System.Data.DataColumn("FREIBIT4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT4)
            Me.columnFREIBIT5 = New Global.System.Data.DataColumn("FREIBIT5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT5)
            Me.columnFREITEXT6 = New Global.System.Data.DataColumn("FREITEXT6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT6)
            Me.columnFREITEXT7 = New Global.System.Data.DataColumn("FREITEXT7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT7)
            Me.columnFREITEXT8 = New Global.System.Data.DataColumn("FREITEXT8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT8)
            Me.columnFREITEXT9 = New Global.System.Data.DataColumn("FREITEXT9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT9)
            Me.columnFREITEXT10 = New Global.System.Data.DataColumn("FREITEXT10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT10)
            Me.columnID_T_RELTABLE1 = New Global.System.Data.DataColumn("ID_T_RELTABLE1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_RELTABLE1)
            Me.columnT_RELTABLE1_KURZ = New Global.System.Data.DataColumn("T_RELTABLE1_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_KURZ)
            Me.columnT_RELTABLE1_LANG = New Global.System.Data.DataColumn("T_RELTABLE1_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_LANG)
            Me.columnID_T_RELTABLE2 = New Global.System.Data.DataColumn("ID_T_RELTABLE2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_RELTABLE2)
            Me.columnT_RELTABLE2_KURZ = New Global.System.Data.DataColumn("T_RELTABLE2_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_KURZ)
            Me.columnT_RELTABLE2_LANG = New Global.System.Data.DataColumn("T_RELTABLE2_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_LANG)
            Me.columnID_T_RELTABLE3 = New Global.System.Data.DataColumn("ID_T_RELTABLE3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_RELTABLE3)
            Me.columnT_RELTABLE3_KURZ = New Global.System.Data.DataColumn("T_RELTABLE3_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_KURZ)
            Me.columnT_RELTABLE3_LANG = New Global.System.Data.DataColumn("T_RELTABLE3_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_LANG)
            Me.columnID_T_RELTABLE4 = New Global.System.Data.DataColumn("ID_T_RELTABLE4", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_RELTABLE4)
            Me.columnT_RELTABLE4_KURZ = New Global.System.Data.DataColumn("T_RELTABLE4_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE4_KURZ)
            Me.columnT_RELTABLE4_LANG = New Global.System.Data.DataColumn("T_RELTABLE4_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE4_LANG)
            Me.columnID_T_RELTABLE5 = New Global.System.Data.DataColumn("ID_T_RELTABLE5", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_RELTABLE5)
            Me.columnT_RELTABLE5_KURZ = New Global.System.Data.DataColumn("T_RELTABLE5_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE5_KURZ)
            Me.columnT_RELTABLE5_LANG = New Global.System.Data.DataColumn("T_RELTABLE5_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE5_LANG)
            Me.columnRTF_BERICHTINFO = New Global.System.Data.DataColumn("RTF_BERICHTINFO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTF_BERICHTINFO)
            Me.columnRTF_BERICHTINFO_KOPF = New Global.System.Data.DataColumn("RTF_BERICHTINFO_KOPF", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTF_BERICHTINFO_KOPF)
            Me.columnRTF_BERICHTINFO_FUSS = New Global.System.Data.DataColumn("RTF_BERICHTINFO_FUSS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTF_BERICHTINFO_FUSS)
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnGUID.AllowDBNull = false
            Me.columnNUMMER.AllowDBNull = false
            Me.columnNUMMER.MaxLength = 12
            Me.columnID_ACL.AllowDBNull = false
            Me.columnACL.MaxLength = 10
            Me.columnACLKURZ.MaxLength = 50
            Me.columnACLLANG.MaxLength = 100
            Me.columnACL_ORGKURZ.MaxLength = 50
            Me.columnACL_ORGLANG.MaxLength = 100
            Me.columnUSERSKURZ.MaxLength = 50
            Me.columnUSERS_ANDKURZ.MaxLength = 50
            Me.columnDATUM.AllowDBNull = false
            Me.columnDATUM_ANDERUNG.AllowDBNull = false
            Me.columnUNZULASSIG.AllowDBNull = false
            Me.columnMATCHCODE.MaxLength = 20
            Me.columnAKADEMISCHER_TITEL.MaxLength = 50
            Me.columnNAMENSZUSATZ.MaxLength = 75
            Me.columnKURZBEZEICHNUNG.AllowDBNull = false
            Me.columnKURZBEZEICHNUNG.MaxLength = 50
            Me.columnFIRMA.ReadOnly = true
            Me.columnFIRMA.MaxLength = 500
            Me.columnANREDE.ReadOnly = true
            Me.columnANREDE.MaxLength = 70
            Me.columnVORNAME.ReadOnly = true
            Me.columnVORNAME.MaxLength = 70
            Me.columnNAME.ReadOnly = true
            Me.columnNAME.MaxLength = 70
            Me.columnORTTEIL.MaxLength = 70
            Me.columnSTRASSE.ReadOnly = true
            Me.columnSTRASSE.MaxLength = 70
            Me.columnPLZ.ReadOnly = true
            Me.columnPLZ.MaxLength = 10
            Me.columnORT.ReadOnly = true
            Me.columnORT.MaxLength = 70
            Me.columnADRESSE.ReadOnly = true
            Me.columnADRESSE.MaxLength = 154
            Me.columnFULL_ADR.ReadOnly = true
            Me.columnFULL_ADR.MaxLength = 226
            Me.columnT_NATIONENKURZ_INTER.MaxLength = 3
            Me.columnT_NATIONENKURZ_NATIO.MaxLength = 3
            Me.columnT_NATIONENLANG.MaxLength = 100
            Me.columnT_BUNDESLANDKURZ.MaxLength = 4
            Me.columnT_BUNDESLANDLANG.MaxLength = 100
            Me.columnT_LANDKREISNUMMER.MaxLength = 5
            Me.columnT_LANDKREISKURZ.MaxLength = 7
            Me.columnT_LANDKREISLANG.MaxLength = 100
            Me.columnSTRASSE_LI.MaxLength = 70
            Me.columnPLZ_LI.MaxLength = 10
            Me.columnORT_LI.MaxLength = 70
            Me.columnT_NATIONEN_LIKURZ_INTER.MaxLength = 3
            Me.columnT_NATIONEN_LIKURZ_NATIO.MaxLength = 3
            Me.columnT_NATIONEN_LILANG.MaxLength = 100
            Me.columnTELEFON.ReadOnly = true
            Me.columnTELEFON.MaxLength = 50
            Me.columnTELEFAX.ReadOnly = true
            Me.columnTELEFAX.MaxLength = 50
            Me.columnMOBIL.MaxLength = 50
            Me.columnEMAIL.MaxLength = 150
            Me.columnINTERNET.MaxLength = 150
            Me.columnSOCIALMEDIA.MaxLength = 150
            Me.columnVOIP.MaxLength = 150
            Me.columnRECHNUNG_EMAIL.MaxLength = 100
            Me.columnTECH_EMAIL.MaxLength = 100
            Me.columnBEMERKUNG.MaxLength = 2000
            Me.columnIST_BANKEINZUG_BEITRAG.AllowDBNull = false
            Me.columnIST_RECHNUNG_BEITRAG.AllowDBNull = false
            Me.columnIST_BANK_EINZUG.AllowDBNull = false
            Me.columnIST_BANK_UEBERW.AllowDBNull = false
            Me.columnIST_KLEINMENGEN.AllowDBNull = false
            Me.columnKONTO_DEBITORNUMMER.MaxLength = 10
            Me.columnKONTO_DEBITORKURZ.MaxLength = 10
            Me.columnKONTO_DEBITORLANG.MaxLength = 80
            Me.columnKONTO_KREDITORNUMMER.MaxLength = 10
            Me.columnKONTO_KREDITORKURZ.MaxLength = 10
            Me.columnKONTO_KREDITORLANG.MaxLength = 80
            Me.columnFIBU_DEBITORKONTO.MaxLength = 25
            Me.columnFIBU_KREDITORKONTO.MaxLength = 25
            Me.columnID_USERS.AllowDBNull = false
            Me.columnID_USERS_ANDERUNG.AllowDBNull = false
            Me.columnUID_NUMMER.ReadOnly = true
            Me.columnUID_NUMMER.MaxLength = 25
            Me.columnSTEUERNUMMER.MaxLength = 25
            Me.columnBANK_KONTO.MaxLength = 60
            Me.columnIBAN.MaxLength = 100
            Me.columnBIC.MaxLength = 60
            Me.columnBANK_NUMMER.MaxLength = 8
            Me.columnBANK_LANG.MaxLength = 120
            Me.columnBANK_KURZ.MaxLength = 25
            Me.columnT_KAT_PREISE_KURZ.MaxLength = 10
            Me.columnT_KAT_PREISE_LANG.MaxLength = 40
            Me.columnT_MWST_KURZ.MaxLength = 10
            Me.columnT_MWST_LANG.MaxLength = 40
            Me.columnT_ZAHLART_AUSGANGSRECH_KURZ.MaxLength = 13
            Me.columnT_ZAHLART_AUSGANGSRECH_LANG.MaxLength = 40
            Me.columnT_ZAHLART_EINGANGSRECH_KURZ.MaxLength = 13
            Me.columnT_ZAHLART_EINGANGSRECH_LANG.MaxLength = 40
            Me.columnIST_LOGISTIKKOORDINATOR.AllowDBNull = false
            Me.columnIST_ANLIEFERBESTAETIGUNG.AllowDBNull = false
            Me.columnFREITEXT1.MaxLength = 50
            Me.columnFREITEXT2.MaxLength = 50
            Me.columnFREITEXT3.MaxLength = 50
            Me.columnFREITEXT4.MaxLength = 50
            Me.columnFREITEXT5.MaxLength = 50
            Me.columnFREITEXT6.MaxLength = 2000
            Me.columnFREITEXT7.MaxLength = 2000
            Me.columnFREITEXT8.MaxLength = 2000
            Me.columnFREITEXT9.MaxLength = 2000
            Me.columnFREITEXT10.MaxLength = 2000
            Me.columnT_RELTABLE1_KURZ.MaxLength = 10
            Me.columnT_RELTABLE1_LANG.MaxLength = 40
            Me.columnT_RELTABLE2_KURZ.MaxLength = 10
            Me.columnT_RELTABLE2_LANG.MaxLength = 40
            Me.columnT_RELTABLE3_KURZ.MaxLength = 10
            Me.columnT_RELTABLE3_LANG.MaxLength = 40
            Me.columnT_RELTABLE4_KURZ.MaxLength = 10
            Me.columnT_RELTABLE4_LANG.MaxLength = 40
            Me.columnT_RELTABLE5_KURZ.MaxLength = 10
            Me.columnT_RELTABLE5_LANG.MaxLength = 40
            Me.columnRTF_BERICHTINFO.MaxLength = 2147483647
            Me.columnRTF_BERICHTINFO_KOPF.MaxLength = 2147483647
            Me.columnRTF_BERICHTINFO_FUSS.MaxLength = 2147483647
        End Sub
        
    End Class
    
End Class
