Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class wfp_REP_VERTRAG_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_VERTRAG_KOPF_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnT_RECHNUNGSART_ID = New Global.System.Data.DataColumn("T_RECHNUNGSART_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RECHNUNGSART_ID)
            Me.columnRECHNUNGSART_NUMMER = New Global.System.Data.DataColumn("RECHNUNGSART_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRECHNUNGSART_NUMMER)
            Me.columnLANG = New Global.System.Data.DataColumn("LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG)
            Me.columnDATUM_VERTRAG = New Global.System.Data.DataColumn("DATUM_VERTRAG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_VERTRAG)
            Me.columnNETTOTAGE = New Global.System.Data.DataColumn("NETTOTAGE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE)
            Me.columnSKONTOTAGE1 = New Global.System.Data.DataColumn("SKONTOTAGE1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE1)
            Me.columnDATUM_LIEFER_VON = New Global.System.Data.DataColumn("DATUM_LIEFER_VON", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_LIEFER_VON)
            Me.columnDATUM_LIEFER_BIS = New Global.System.Data.DataColumn("DATUM_LIEFER_BIS", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_LIEFER_BIS)
            Me.columnFREIDATUM1 = New Global.System.Data.DataColumn("FREIDATUM1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM1)
            Me.columnFREIDATUM2 = New Global.System.Data.DataColumn("FREIDATUM2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM2)
            Me.columnFREIDATUM3 = New Global.System.Data.DataColumn("FREIDATUM3", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM3)
            Me.columnFREITEXT1 = New Global.System.Data.DataColumn("FREITEXT1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT1)
            Me.columnFREITEXT2 = New Global.System.Data.DataColumn("FREITEXT2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT2)
            Me.columnFREITEXT3 = New Global.System.Data.DataColumn("FREITEXT3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREITEXT3)
            Me.columnFREINUM1 = New Global.System.Data.DataColumn("FREINUM1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM1)
            Me.columnFREINUM2 = New Global.System.Data.DataColumn("FREINUM2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM2)
            Me.columnFREINUM3 = New Global.System.Data.DataColumn("FREINUM3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREINUM3)
            Me.columnT_RELTABLE1_ID = New Global.System.Data.DataColumn("T_RELTABLE1_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_ID)
            Me.columnT_RELTABLE1_KURZ = New Global.System.Data.DataColumn("T_RELTABLE1_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_KURZ)
            Me.columnT_RELTABLE1_LANG = New Global.System.Data.DataColumn("T_RELTABLE1_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_LANG)
            Me.columnT_RELTABLE2_ID = New Global.System.Data.DataColumn("T_RELTABLE2_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_ID)
            Me.columnT_RELTABLE2_KURZ = New Global.System.Data.DataColumn("T_RELTABLE2_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_KURZ)
            Me.columnT_RELTABLE2_LANG = New Global.System.Data.DataColumn("T_RELTABLE2_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_LANG)
            Me.columnT_RELTABLE3_ID = New Global.System.Data.DataColumn("T_RELTABLE3_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_ID)
            Me.columnT_RELTABLE3_KURZ = New Global.System.Data.DataColumn("T_RELTABLE3_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_KURZ)
            Me.columnT_RELTABLE3_LANG = New Global.System.Data.DataColumn("T_RELTABLE3_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_LANG)
            Me.columnBEMERKUNG_EXTERN = New Global.System.Data.DataColumn("BEMERKUNG_EXTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_EXTERN)
            Me.columnBEMERKUNG_INTERN = New Global.System.Data.DataColumn("BEMERKUNG_INTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_INTERN)
            Me.columnID_KUNDE = New Global.System.Data.DataColumn("ID_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KUNDE)
            Me.columnGUID_KUNDE = New Global.System.Data.DataColumn("GUID_KUNDE", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUID_KUNDE)
            Me.columnNUMMER_KUNDE = New Global.System.Data.DataColumn("NUMMER_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER_KUNDE)
            Me.columnID_ACL_KUNDE = New Global.System.Data.DataColumn("ID_ACL_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL_KUNDE)
            Me.columnACL_KUNDE = New Global.System.Data.DataColumn("ACL_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_KUNDE)
            Me.columnACLKURZ_KUNDE = New Global.System.Data.DataColumn("ACLKURZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLKURZ_KUNDE)
            Me.columnACLLANG_KUNDE = New Global.System.Data.DataColumn("ACLLANG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLLANG_KUNDE)
            Me.columnID_ACL_KUNDE1 = New Global.System.Data.DataColumn("ID_ACL_KUNDE1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL_KUNDE1)
            Me.columnACL_ORGKURZ_KUNDE = New Global.System.Data.DataColumn("ACL_ORGKURZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ORGKURZ_KUNDE)
            Me.columnACL_ORGLANG_KUNDE = New Global.System.Data.DataColumn("ACL_ORGLANG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ORGLANG_KUNDE)
            Me.columnUSERSKURZ_KUNDE = New Global.System.Data.DataColumn("USERSKURZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERSKURZ_KUNDE)
            Me.columnUSERS_ANDKURZ_KUNDE = New Global.System.Data.DataColumn("USERS_ANDKURZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_ANDKURZ_KUNDE)
            Me.columnDATUM_KUNDE = New Global.System.Data.DataColumn("DATUM_KUNDE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_KUNDE)
            Me.columnDATUM_ANDERUNG_KUNDE = New Global.System.Data.DataColumn("DATUM_ANDERUNG_KUNDE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG_KUNDE)
            Me.columnUNZULASSIG_KUNDE = New Global.System.Data.DataColumn("UNZULASSIG_KUNDE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNZULASSIG_KUNDE)
            Me.columnMATCHCODE_KUNDE = New Global.System.Data.DataColumn("MATCHCODE_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMATCHCODE_KUNDE)
            Me.columnKURZBEZEICHNUNG_KUNDE = New Global.System.Data.DataColumn("KURZBEZEICHNUNG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZBEZEICHNUNG_KUNDE)
            Me.columnFIRMA_KUNDE = New Global.System.Data.DataColumn("FIRMA_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRMA_KUNDE)
            Me.columnANREDE_KUNDE = New Global.System.Data.DataColumn("ANREDE_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANREDE_KUNDE)
            Me.columnVORNAME_KUNDE = New Global.System.Data.DataColumn("VORNAME_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVORNAME_KUNDE)
            Me.columnNAME_KUNDE = New Global.System.Data.DataColumn("NAME_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME_KUNDE)
            Me.columnSTRASSE_KUNDE = New Global.System.Data.DataColumn("STRASSE_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRASSE_KUNDE)
            Me.columnPLZ_KUNDE = New Global.System.Data.DataColumn("PLZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ_KUNDE)
            Me.columnORT_KUNDE = New Global.System.Data.DataColumn("ORT_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT_KUNDE)
            Me.columnADRESSE_KUNDE = New Global.System.Data.DataColumn("ADRESSE_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRESSE_KUNDE)
            Me.columnFULL_ADR_KUNDE = New Global.System.Data.DataColumn("FULL_ADR_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFULL_ADR_KUNDE)
            Me.columnID_T_NATIONEN_KUNDE = New Global.System.Data.DataColumn("ID_T_NATIONEN_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NATIONEN_KUNDE)
            Me.columnT_NATIONENKURZ_INTER_KUNDE = New Global.System.Data.DataColumn("T_NATIONENKURZ_INTER_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENKURZ_INTER_KUNDE)
            Me.columnT_NATIONENKURZ_NATIO_KUNDE = New Global.System.Data.DataColumn("T_NATIONENKURZ_NATIO_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENKURZ_NATIO_KUNDE)
            Me.columnT_NATIONENLANG_KUNDE = New Global.System.Data.DataColumn("T_NATIONENLANG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENLANG_KUNDE)
            Me.columnID_T_BUNDESLAND_KUNDE = New Global.System.Data.DataColumn("ID_T_BUNDESLAND_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_BUNDESLAND_KUNDE)
            Me.columnT_BUNDESLANDKURZ_KUNDE = New Global.System.Data.DataColumn("T_BUNDESLANDKURZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_BUNDESLANDKURZ_KUNDE)
            Me.columnT_BUNDESLANDLANG_KUNDE = New Global.System.Data.DataColumn("T_BUNDESLANDLANG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_BUNDESLANDLANG_KUNDE)
            Me.columnID_T_LANDKREIS_KUNDE = New Global.System.Data.DataColumn("ID_T_LANDKREIS_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_LANDKREIS_KUNDE)
            Me.columnT_LANDKREISNUMMER_KUNDE = New Global.System.Data.DataColumn("T_LANDKREISNUMMER_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISNUMMER_KUNDE)
            Me.columnT_LANDKREISKURZ_KUNDE = New Global.System.Data.DataColumn("T_LANDKREISKURZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISKURZ_KUNDE)
            Me.columnT_LANDKREISLANG_KUNDE = New Global.System.Data.DataColumn("T_LANDKREISLANG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISLANG_KUNDE)
            Me.columnSTRASSE_LI_KUNDE = New Global.System.Data.DataColumn("STRASSE_LI_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRASSE_LI_KUNDE)
            Me.columnPLZ_LI_KUNDE = New Global.System.Data.DataColumn("PLZ_LI_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ_LI_KUNDE)
            Me.columnORT_LI_KUNDE = New Global.System.Data.DataColumn("ORT_LI_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT_LI_KUNDE)
            Me.columnID_T_NATIONEN_LI_KUNDE = New Global.System.Data.DataColumn("ID_T_NATIONEN_LI_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NATIONEN_LI_KUNDE)
            Me.columnT_NATIONEN_LIKURZ_INTER_KUNDE = New Global.System.Data.DataColumn("T_NATIONEN_LIKURZ_INTER_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LIKURZ_INTER_KUNDE)
            Me.columnT_NATIONEN_LIKURZ_NATIO_KUNDE = New Global.System.Data.DataColumn("T_NATIONEN_LIKURZ_NATIO_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LIKURZ_NATIO_KUNDE)
            Me.columnT_NATIONEN_LILANG_KUNDE = New Global.System.Data.DataColumn("T_NATIONEN_LILANG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LILANG_KUNDE)
            Me.columnTELEFON_KUNDE = New Global.System.Data.DataColumn("TELEFON_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFON_KUNDE)
            Me.columnTELEFAX_KUNDE = New Global.System.Data.DataColumn("TELEFAX_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFAX_KUNDE)
            Me.columnMOBIL_KUNDE = New Global.System.Data.DataColumn("MOBIL_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOBIL_KUNDE)
            Me.columnEMAIL_KUNDE = New Global.System.Data.DataColumn("EMAIL_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEMAIL_KUNDE)
            Me.columnINTERNET_KUNDE = New Global.System.Data.DataColumn("INTERNET_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINTERNET_KUNDE)
            Me.columnSOCIALMEDIA_KUNDE = New Global.System.Data.DataColumn("SOCIALMEDIA_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSOCIALMEDIA_KUNDE)
            Me.columnVOIP_KUNDE = New Global.System.Data.DataColumn("VOIP_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVOIP_KUNDE)
            Me.columnGEBURTSDATUM_KUNDE = New Global.System.Data.DataColumn("GEBURTSDATUM_KUNDE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGEBURTSDATUM_KUNDE)
            Me.columnBEMERKUNG_KUNDE = New Global.System.Data.DataColumn("BEMERKUNG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_KUNDE)
            Me.columnIST_BANKEINZUG_BEITRAG_KUNDE = New Global.System.Data.DataColumn("IST_BANKEINZUG_BEITRAG_KUNDE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANKEINZUG_BEITRAG_KUNDE)
            Me.columnIST_RECHNUNG_BEITRAG_KUNDE = New Global.System.Data.DataColumn("IST_RECHNUNG_BEITRAG_KUNDE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_RECHNUNG_BEITRAG_KUNDE)
            Me.columnIST_BANK_EINZUG_KUNDE = New Global.System.Data.DataColumn("IST_BANK_EINZUG_KUNDE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANK_EINZUG_KUNDE)
            Me.columnIST_BANK_UEBERW_KUNDE = New Global.System.Data.DataColumn("IST_BANK_UEBERW_KUNDE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANK_UEBERW_KUNDE)
            Me.columnIST_KLEINMENGEN_KUNDE = New Global.System.Data.DataColumn("IST_KLEINMENGEN_KUNDE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_KLEINMENGEN_KUNDE)
            Me.columnNL_GUID_WEBFIRMA_KUNDE = New Global.System.Data.DataColumn("NL_GUID_WEBFIRMA_KUNDE", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNL_GUID_WEBFIRMA_KUNDE)
            Me.columnID_KONTO_DEBITOR_KUNDE = New Global.System.Data.DataColumn("ID_KONTO_DEBITOR_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KONTO_DEBITOR_KUNDE)
            Me.columnKONTO_DEBITORNUMMER_KUNDE = New Global.System.Data.DataColumn("KONTO_DEBITORNUMMER_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORNUMMER_KUNDE)
            Me.columnKONTO_DEBITORKURZ_KUNDE = New Global.System.Data.DataColumn("KONTO_DEBITORKURZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORKURZ_KUNDE)
            Me.columnKONTO_DEBITORLANG_KUNDE = New Global.System.Data.DataColumn("KONTO_DEBITORLANG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORLANG_KUNDE)
            Me.columnID_KONTO_KREDITOR_KUNDE = New Global.System.Data.DataColumn("ID_KONTO_KREDITOR_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KONTO_KREDITOR_KUNDE)
            Me.columnKONTO_KREDITORNUMMER_KUNDE = New Global.System.Data.DataColumn("KONTO_KREDITORNUMMER_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORNUMMER_KUNDE)
            Me.columnKONTO_KREDITORKURZ_KUNDE = New Global.System.Data.DataColumn("KONTO_KREDITORKURZ_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORKURZ_KUNDE)
            Me.columnKONTO_KREDITORLANG_KUNDE = New Global.System.Data.DataColumn("KONTO_KREDITORLANG_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORLANG_KUNDE)
            Me.columnFIBU_DEBITORKONTO_KUNDE = New Global.System.Data.DataColumn("FIBU_DEBITORKONTO_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIBU_DEBITORKONTO_KUNDE)
            Me.columnFIBU_KREDITORKONTO_KUNDE = New Global.System.Data.DataColumn("FIBU_KREDITORKONTO_KUNDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIBU_KREDITORKONTO_KUNDE)
            Me.columnSKONTOTAGE1_KUNDE = New Global.System.Data.DataColumn("SKONTOTAGE1_KUNDE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE1_KUNDE)
            Me.columnSKONTO1_KUNDE = New Global.System.Data.DataColumn("SKONTO1_KUNDE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO1_KUNDE)
            Me.columnSKONTOTAGE2_KUNDE = New Global.System.Data.DataColumn("SKONTOTAGE2_KUNDE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE2_KUNDE)
            Me.columnSKONTO2_KUNDE = New Global.System.Data.DataColumn("SKONTO2_KUNDE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO2_KUNDE)
            Me.columnNETTOTAGE_KUNDE = New Global.System.Data.DataColumn("NETTOTAGE_KUNDE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE_KUNDE)
            Me.columnLOGO_KUNDE = New Global.System.Data.DataColumn("LOGO_KUNDE", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOGO_KUNDE)
            Me.columnID_USERS_KUNDE = New Global.System.Data.DataColumn("ID_USERS_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_KUNDE)
            Me.columnID_USERS_ANDERUNG_KUNDE = New Global.System.Data.DataColumn("ID_USERS_ANDERUNG_KUNDE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_ANDERUNG_KUNDE)
            Me.columnID_MANDANT = New Global.System.Data.DataColumn("ID_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_MANDANT)
            Me.columnGUID_MANDANT = New Global.System.Data.DataColumn("GUID_MANDANT", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUID_MANDANT)
            Me.columnNUMMER_MANDANT = New Global.System.Data.DataColumn("NUMMER_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER_MANDANT)
            Me.columnID_ACL_MANDANT = New Global.System.Data.DataColumn("ID_ACL_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL_MANDANT)
            Me.columnACL_MANDANT = New Global.System.Data.DataColumn("ACL_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_MANDANT)
            Me.columnACLKURZ_MANDANT = New Global.System.Data.DataColumn("ACLKURZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLKURZ_MANDANT)
            Me.columnACLLANG_MANDANT = New Global.System.Data.DataColumn("ACLLANG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLLANG_MANDANT)
            Me.columnID_ACL_MANDANT1 = New Global.System.Data.DataColumn("ID_ACL_MANDANT1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL_MANDANT1)
            Me.columnACL_ORGKURZ_MANDANT = New Global.System.Data.DataColumn("ACL_ORGKURZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ORGKURZ_MANDANT)
            Me.columnACL_ORGLANG_MANDANT = New Global.System.Data.DataColumn("ACL_ORGLANG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ORGLANG_MANDANT)
            Me.columnUSERSKURZ_MANDANT = New Global.System.Data.DataColumn("USERSKURZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERSKURZ_MANDANT)
            Me.columnUSERS_ANDKURZ_MANDANT = New Global.System.Data.DataColumn("USERS_ANDKURZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_ANDKURZ_MANDANT)
            Me.columnDATUM_MANDANT = New Global.System.Data.DataColumn("DATUM_MANDANT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_MANDANT)
            Me.columnDATUM_ANDERUNG_MANDANT = New Global.System.Data.DataColumn("DATUM_ANDERUNG_MANDANT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG_MANDANT)
            Me.columnUNZULASSIG_MANDANT = New Global.System.Data.DataColumn("UNZULASSIG_MANDANT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNZULASSIG_MANDANT)
            Me.columnMATCHCODE_MANDANT = New Global.System.Data.DataColumn("MATCHCODE_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMATCHCODE_MANDANT)
            Me.columnKURZBEZEICHNUNG_MANDANT = New Global.System.Data.DataColumn("KURZBEZEICHNUNG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZBEZEICHNUNG_MANDANT)
            Me.columnFIRMA_MANDANT = New Global.System.Data.DataColumn("FIRMA_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRMA_MANDANT)
            Me.columnANREDE_MANDANT = New Global.System.Data.DataColumn("ANREDE_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANREDE_MANDANT)
            Me.columnVORNAME_MANDANT = New Global.System.Data.DataColumn("VORNAME_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVORNAME_MANDANT)
            Me.columnNAME_MANDANT = New Global.System.Data.DataColumn("NAME_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME_MANDANT)
            Me.columnSTRASSE_MANDANT = New Global.System.Data.DataColumn("STRASSE_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRASSE_MANDANT)
            Me.columnPLZ_MANDANT = New Global.System.Data.DataColumn("PLZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ_MANDANT)
            Me.columnORT_MANDANT = New Global.System.Data.DataColumn("ORT_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT_MANDANT)
            Me.columnADRESSE_MANDANT = New Global.System.Data.DataColumn("ADRESSE_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRESSE_MANDANT)
            Me.columnFULL_ADR_MANDANT = New Global.System.Data.DataColumn("FULL_ADR_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFULL_ADR_MANDANT)
            Me.columnID_T_NATIONEN_MANDANT = New Global.System.Data.DataColumn("ID_T_NATIONEN_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NATIONEN_MANDANT)
            Me.columnT_NATIONENKURZ_INTER_MANDANT = New Global.System.Data.DataColumn("T_NATIONENKURZ_INTER_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENKURZ_INTER_MANDANT)
            Me.columnT_NATIONENKURZ_NATIO_MANDANT = New Global.System.Data.DataColumn("T_NATIONENKURZ_NATIO_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENKURZ_NATIO_MANDANT)
            Me.columnT_NATIONENLANG_MANDANT = New Global.System.Data.DataColumn("T_NATIONENLANG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENLANG_MANDANT)
            Me.columnID_T_BUNDESLAND_MANDANT = New Global.System.Data.DataColumn("ID_T_BUNDESLAND_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_BUNDESLAND_MANDANT)
            Me.columnT_BUNDESLANDKURZ_MANDANT = New Global.System.Data.DataColumn("T_BUNDESLANDKURZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_BUNDESLANDKURZ_MANDANT)
            Me.columnT_BUNDESLANDLANG_MANDANT = New Global.System.Data.DataColumn("T_BUNDESLANDLANG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_BUNDESLANDLANG_MANDANT)
            Me.columnID_T_LANDKREIS_MANDANT = New Global.System.Data.DataColumn("ID_T_LANDKREIS_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_LANDKREIS_MANDANT)
            Me.columnT_LANDKREISNUMMER_MANDANT = New Global.System.Data.DataColumn("T_LANDKREISNUMMER_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISNUMMER_MANDANT)
            Me.columnT_LANDKREISKURZ_MANDANT = New Global.System.Data.DataColumn("T_LANDKREISKURZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISKURZ_MANDANT)
            Me.columnT_LANDKREISLANG_MANDANT = New Global.System.Data.DataColumn("T_LANDKREISLANG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISLANG_MANDANT)
            Me.columnSTRASSE_LI_MANDANT = New Global.System.Data.DataColumn("STRASSE_LI_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRASSE_LI_MANDANT)
            Me.columnPLZ_LI_MANDANT = New Global.System.Data.DataColumn("PLZ_LI_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ_LI_MANDANT)
            Me.columnORT_LI_MANDANT = New Global.System.Data.DataColumn("ORT_LI_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT_LI_MANDANT)
            Me.columnID_T_NATIONEN_LI_MANDANT = New Global.System.Data.DataColumn("ID_T_NATIONEN_LI_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NATIONEN_LI_MANDANT)
            Me.columnT_NATIONEN_LIKURZ_INTER_MANDANT = New Global.System.Data.DataColumn("T_NATIONEN_LIKURZ_INTER_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LIKURZ_INTER_MANDANT)
            Me.columnT_NATIONEN_LIKURZ_NATIO_MANDANT = New Global.System.Data.DataColumn("T_NATIONEN_LIKURZ_NATIO_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LIKURZ_NATIO_MANDANT)
            Me.columnT_NATIONEN_LILANG_MANDANT = New Global.System.Data.DataColumn("T_NATIONEN_LILANG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LILANG_MANDANT)
            Me.columnTELEFON_MANDANT = New Global.System.Data.DataColumn("TELEFON_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFON_MANDANT)
            Me.columnTELEFAX_MANDANT = New Global.System.Data.DataColumn("TELEFAX_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFAX_MANDANT)
            Me.columnMOBIL_MANDANT = New Global.System.Data.DataColumn("MOBIL_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOBIL_MANDANT)
            Me.columnEMAIL_MANDANT = New Global.System.Data.DataColumn("EMAIL_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEMAIL_MANDANT)
            Me.columnINTERNET_MANDANT = New Global.System.Data.DataColumn("INTERNET_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINTERNET_MANDANT)
            Me.columnSOCIALMEDIA_MANDANT = New Global.System.Data.DataColumn("SOCIALMEDIA_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSOCIALMEDIA_MANDANT)
            Me.columnVOIP_MANDANT = New Global.System.Data.DataColumn("VOIP_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVOIP_MANDANT)
            Me.columnGEBURTSDATUM_MANDANT = New Global.System.Data.DataColumn("GEBURTSDATUM_MANDANT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGEBURTSDATUM_MANDANT)
            Me.columnBEMERKUNG_MANDANT = New Global.System.Data.DataColumn("BEMERKUNG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_MANDANT)
            Me.columnIST_BANKEINZUG_BEITRAG_MANDANT = New Global.System.Data.DataColumn("IST_BANKEINZUG_BEITRAG_MANDANT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANKEINZUG_BEITRAG_MANDANT)
            Me.columnIST_RECHNUNG_BEITRAG_MANDANT = New Global.System.Data.DataColumn("IST_RECHNUNG_BEITRAG_MANDANT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_RECHNUNG_BEITRAG_MANDANT)
            Me.columnIST_BANK_EINZUG_MANDANT = New Global.System.Data.DataColumn("IST_BANK_EINZUG_MANDANT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANK_EINZUG_MANDANT)
            Me.columnIST_BANK_UEBERW_MANDANT = New Global.System.Data.DataColumn("IST_BANK_UEBERW_MANDANT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANK_UEBERW_MANDANT)
            Me.columnIST_KLEINMENGEN_MANDANT = New Global.System.Data.DataColumn("IST_KLEINMENGEN_MANDANT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_KLEINMENGEN_MANDANT)
            Me.columnNL_GUID_WEBFIRMA_MANDANT = New Global.System.Data.DataColumn("NL_GUID_WEBFIRMA_MANDANT", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNL_GUID_WEBFIRMA_MANDANT)
            Me.columnID_KONTO_DEBITOR_MANDANT = New Global.System.Data.DataColumn("ID_KONTO_DEBITOR_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KONTO_DEBITOR_MANDANT)
            Me.columnKONTO_DEBITORNUMMER_MANDANT = New Global.System.Data.DataColumn("KONTO_DEBITORNUMMER_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORNUMMER_MANDANT)
            Me.columnKONTO_DEBITORKURZ_MANDANT = New Global.System.Data.DataColumn("KONTO_DEBITORKURZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORKURZ_MANDANT)
            Me.columnKONTO_DEBITORLANG_MANDANT = New Global.System.Data.DataColumn("KONTO_DEBITORLANG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORLANG_MANDANT)
            Me.columnID_KONTO_KREDITOR_MANDANT = New Global.System.Data.DataColumn("ID_KONTO_KREDITOR_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KONTO_KREDITOR_MANDANT)
            Me.columnKONTO_KREDITORNUMMER_MANDANT = New Global.System.Data.DataColumn("KONTO_KREDITORNUMMER_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORNUMMER_MANDANT)
            Me.columnKONTO_KREDITORKURZ_MANDANT = New Global.System.Data.DataColumn("KONTO_KREDITORKURZ_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORKURZ_MANDANT)
            Me.columnKONTO_KREDITORLANG_MANDANT = New Global.System.Data.DataColumn("KONTO_KREDITORLANG_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORLANG_MANDANT)
            Me.columnFIBU_DEBITORKONTO_MANDANT = New Global.System.Data.DataColumn("FIBU_DEBITORKONTO_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIBU_DEBITORKONTO_MANDANT)
            Me.columnFIBU_KREDITORKONTO_MANDANT = New Global.System.Data.DataColumn("FIBU_KREDITORKONTO_MANDANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIBU_KREDITORKONTO_MANDANT)
            Me.columnSKONTOTAGE1_MANDANT = New Global.System.Data.DataColumn("SKONTOTAGE1_MANDANT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE1_MANDANT)
            Me.columnSKONTO1_MANDANT = New Global.System.Data.DataColumn("SKONTO1_MANDANT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO1_MANDANT)
            Me.columnSKONTOTAGE2_MANDANT = New Global.System.Data.DataColumn("SKONTOTAGE2_MANDANT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE2_MANDANT)
            Me.columnSKONTO2_MANDANT = New Global.System.Data.DataColumn("SKONTO2_MANDANT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO2_MANDANT)
            Me.columnNETTOTAGE_MANDANT = New Global.System.Data.DataColumn("NETTOTAGE_MANDANT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE_MANDANT)
            Me.columnLOGO_MANDANT = New Global.System.Data.DataColumn("LOGO_MANDANT", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOGO_MANDANT)
            Me.columnID_USERS_MANDANT = New Global.System.Data.DataColumn("ID_USERS_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_MANDANT)
            Me.columnID_USERS_ANDERUNG_MANDANT = New Global.System.Data.DataColumn("ID_USERS_ANDERUNG_MANDANT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_ANDERUNG_MANDANT)
            Me.columnZUS_TEXT_RTF1 = New Global.System.Data.DataColumn("ZUS_TEXT_RTF1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUS_TEXT_RTF1)
            Me.columnZUS_TEXT_RTF2 = New Global.System.Data.DataColumn("ZUS_TEXT_RTF2", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUS_TEXT_RTF2)
            Me.columnNETTOTAGE1 = New Global.System.Data.DataColumn("NETTOTAGE1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE1)
            Me.columnSKONTOTAGE11 = New Global.System.Data.DataColumn("SKONTOTAGE11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE11)
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnNUMMER.AllowDBNull = false
            Me.columnNUMMER.MaxLength = 20
            Me.columnRECHNUNGSART_NUMMER.MaxLength = 10
            Me.columnLANG.MaxLength = 40
            Me.columnDATUM_VERTRAG.ReadOnly = true
            Me.columnNETTOTAGE.ReadOnly = true
            Me.columnSKONTOTAGE1.ReadOnly = true
            Me.columnDATUM_LIEFER_VON.ReadOnly = true
            Me.columnDATUM_LIEFER_BIS.ReadOnly = true
            Me.columnFREIDATUM1.ReadOnly = true
            Me.columnFREIDATUM2.ReadOnly = true
            Me.columnFREIDATUM3.ReadOnly = true
            Me.columnFREITEXT1.MaxLength = 50
            Me.columnFREITEXT2.MaxLength = 50
            Me.columnFREITEXT3.MaxLength = 50
            Me.columnT_RELTABLE1_KURZ.MaxLength = 10
            Me.columnT_RELTABLE1_LANG.MaxLength = 40
            Me.columnT_RELTABLE2_KURZ.MaxLength = 10
            Me.columnT_RELTABLE2_LANG.MaxLength = 40
            Me.columnT_RELTABLE3_KURZ.MaxLength = 10
            Me.columnT_RELTABLE3_LANG.MaxLength = 40
            Me.columnBEMERKUNG_EXTERN.MaxLength = 2000
            Me.columnBEMERKUNG_INTERN.MaxLength = 2000
            Me.columnID_KUNDE.AutoIncrement = true
            Me.columnID_KUNDE.AutoIncrementSeed = -1
            Me.columnID_KUNDE.AutoIncrementStep = -1
            Me.columnID_KUNDE.ReadOnly = true
            Me.columnNUMMER_KUNDE.MaxLength = 12
            Me.columnACL_KUNDE.MaxLength = 10
            Me.columnACLKURZ_KUNDE.MaxLength = 50
            Me.columnACLLANG_KUNDE.MaxLength = 100
            Me.columnACL_ORGKURZ_KUNDE.MaxLength = 50
            Me.columnACL_ORGLANG_KUNDE.MaxLength = 100
            Me.columnUSERSKURZ_KUNDE.MaxLength = 50
            Me.columnUSERS_ANDKURZ_KUNDE.MaxLength = 50
            Me.columnDATUM_KUNDE.ReadOnly = true
            Me.columnDATUM_ANDERUNG_KUNDE.ReadOnly = true
            Me.columnMATCHCODE_KUNDE.MaxLength = 20
            Me.columnKURZBEZEICHNUNG_KUNDE.MaxLength = 50
            Me.columnFIRMA_KUNDE.MaxLength = 500
            Me.columnANREDE_KUNDE.MaxLength = 25
            Me.columnVORNAME_KUNDE.MaxLength = 70
            Me.columnNAME_KUNDE.MaxLength = 70
            Me.columnSTRASSE_KUNDE.MaxLength = 70
            Me.columnPLZ_KUNDE.MaxLength = 10
            Me.columnORT_KUNDE.MaxLength = 70
            Me.columnADRESSE_KUNDE.ReadOnly = true
            Me.columnADRESSE_KUNDE.MaxLength = 154
            Me.columnFULL_ADR_KUNDE.ReadOnly = true
            Me.columnFULL_ADR_KUNDE.MaxLength = 226
            Me.columnT_NATIONENKURZ_INTER_KUNDE.MaxLength = 3
            Me.columnT_NATIONENKURZ_NATIO_KUNDE.MaxLength = 3
            Me.columnT_NATIONENLANG_KUNDE.MaxLength = 100
            Me.columnT_BUNDESLANDKURZ_KUNDE.MaxLength = 4
            Me.columnT_BUNDESLANDLANG_KUNDE.MaxLength = 100
            Me.columnT_LANDKREISNUMMER_KUNDE.MaxLength = 5
            Me.columnT_LANDKREISKURZ_KUNDE.MaxLength = 3
            Me.columnT_LANDKREISLANG_KUNDE.MaxLength = 100
            Me.columnSTRASSE_LI_KUNDE.MaxLength = 70
            Me.columnPLZ_LI_KUNDE.MaxLength = 10
            Me.columnORT_LI_KUNDE.MaxLength = 70
            Me.columnT_NATIONEN_LIKURZ_INTER_KUNDE.MaxLength = 3
            Me.columnT_NATIONEN_LIKURZ_NATIO_KUNDE.MaxLength = 3
            Me.columnT_NATIONEN_LILANG_KUNDE.MaxLength = 100
            Me.columnTELEFON_KUNDE.MaxLength = 50
            Me.columnTELEFAX_KUNDE.MaxLength = 50
            Me.columnMOBIL_KUNDE.MaxLength = 50
            Me.columnEMAIL_KUNDE.MaxLength = 70
            Me.columnINTERNET_KUNDE.MaxLength = 150
            Me.columnSOCIALMEDIA_KUNDE.MaxLength = 150
            Me.columnVOIP_KUNDE.MaxLength = 150
            Me.columnGEBURTSDATUM_KUNDE.ReadOnly = true
            Me.columnBEMERKUNG_KUNDE.MaxLength = 2000
            Me.columnKONTO_DEBITORNUMMER_KUNDE.MaxLength = 10
            Me.columnKONTO_DEBITORKURZ_KUNDE.MaxLength = 10
            Me.columnKONTO_DEBITORLANG_KUNDE.MaxLength = 80
            Me.columnKONTO_KREDITORNUMMER_KUNDE.MaxLength = 10
            Me.columnKONTO_KREDITORKURZ_KUNDE.MaxLength = 10
            Me.columnKONTO_KREDITORLANG_KUNDE.MaxLength = 80
            Me.columnFIBU_DEBITORKONTO_KUNDE.MaxLength = 25
            Me.columnFIBU_KREDITORKONTO_KUNDE.MaxLength = 25
            Me.columnID_MANDANT.AutoIncrement = true
            Me.columnID_MANDANT.AutoIncrementSeed = -1
            Me.columnID_MANDANT.AutoIncrementStep = -1
            Me.columnID_MANDANT.ReadOnly = true
            Me.columnNUMMER_MANDANT.MaxLength = 12
            Me.columnACL_MANDANT.MaxLength = 10
            Me.columnACLKURZ_MANDANT.MaxLength = 50
            Me.columnACLLANG_MANDANT.MaxLength = 100
            Me.columnACL_ORGKURZ_MANDANT.MaxLength = 50
            Me.columnACL_ORGLANG_MANDANT.MaxLength = 100
            Me.columnUSERSKURZ_MANDANT.MaxLength = 50
            Me.columnUSERS_ANDKURZ_MANDANT.MaxLength = 50
            Me.columnDATUM_MANDANT.ReadOnly = true
            Me.columnDATUM_ANDERUNG_MANDANT.ReadOnly = true
            Me.columnMATCHCODE_MANDANT.MaxLength = 20
            Me.columnKURZBEZEICHNUNG_MANDANT.MaxLength = 50
            Me.columnFIRMA_MANDANT.MaxLength = 500
            Me.columnANREDE_MANDANT.MaxLength = 25
            Me.columnVORNAME_MANDANT.MaxLength = 70
            Me.columnNAME_MANDANT.MaxLength = 70
            Me.columnSTRASSE_MANDANT.MaxLength = 70
            Me.columnPLZ_MANDANT.MaxLength = 10
            Me.columnORT_MANDANT.MaxLength = 70
            Me.columnADRESSE_MANDANT.ReadOnly = true
            Me.columnADRESSE_MANDANT.MaxLength = 154
            Me.columnFULL_ADR_MANDANT.ReadOnly = true
            Me.columnFULL_ADR_MANDANT.MaxLength = 226
            Me.columnT_NATIONENKURZ_INTER_MANDANT.MaxLength = 3
            Me.columnT_NATIONENKURZ_NATIO_MANDANT.MaxLength = 3
            Me.columnT_NATIONENLANG_MANDANT.MaxLength = 100
            Me.columnT_BUNDESLANDKURZ_MANDANT.MaxLength = 4
            Me.columnT_BUNDESLANDLANG_MANDANT.MaxLength = 100
            Me.columnT_LANDKREISNUMMER_MANDANT.MaxLength = 5
            Me.columnT_LANDKREISKURZ_MANDANT.MaxLength = 3
            Me.columnT_LANDKREISLANG_MANDANT.MaxLength = 100
            Me.columnSTRASSE_LI_MANDANT.MaxLength = 70
            Me.columnPLZ_LI_MANDANT.MaxLength = 10
            Me.columnORT_LI_MANDANT.MaxLength = 70
            Me.columnT_NATIONEN_LIKURZ_INTER_MANDANT.MaxLength = 3
            Me.columnT_NATIONEN_LIKURZ_NATIO_MANDANT.MaxLength = 3
            Me.columnT_NATIONEN_LILANG_MANDANT.MaxLength = 100
            Me.columnTELEFON_MANDANT.MaxLength = 50
            Me.columnTELEFAX_MANDANT.MaxLength = 50
            Me.columnMOBIL_MANDANT.MaxLength = 50
            Me.columnEMAIL_MANDANT.MaxLength = 70
            Me.columnINTERNET_MANDANT.MaxLength = 150
            Me.columnSOCIALMEDIA_MANDANT.MaxLength = 150
            Me.columnVOIP_MANDANT.MaxLength = 150
            Me.columnGEBURTSDATUM_MANDANT.ReadOnly = true
            Me.columnBEMERKUNG_MANDANT.MaxLength = 2000
            Me.columnKONTO_DEBITORNUMMER_MANDANT.MaxLength = 10
            Me.columnKONTO_DEBITORKURZ_MANDANT.MaxLength = 10
            Me.columnKONTO_DEBITORLANG_MANDANT.MaxLength = 80
            Me.columnKONTO_KREDITORNUMMER_MANDANT.MaxLength = 10
            Me.columnKONTO_KREDITORKURZ_MANDANT.MaxLength = 10
            Me.columnKONTO_KREDITORLANG_MANDANT.MaxLength = 80
            Me.columnFIBU_DEBITORKONTO_MANDANT.MaxLength = 25
            Me.columnFIBU_KREDITORKONTO_MANDANT.MaxLength = 25
            Me.columnNETTOTAGE1.Caption = "NETTOTAGE"
            Me.columnSKONTOTAGE11.Caption = "SKONTOTAGE1"
        End Sub
        
    End Class
    
End Class
