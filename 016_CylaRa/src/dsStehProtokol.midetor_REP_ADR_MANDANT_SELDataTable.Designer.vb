Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_MANDANT_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_ADR_MANDANT_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnGUID = New Global.System.Data.DataColumn("GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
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
            Me.columnNL_GUID_WEBFIRMA = New Global.System.Data.DataColumn("NL_GUID_WEBFIRMA", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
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
            Me.columnRTF_BERICHTINFO = New Global.System.Data.DataColumn("RTF_BERICHTINFO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTF_BERICHTINFO)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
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
            Me.columnKURZBEZEICHNUNG.AllowDBNull = false
            Me.columnKURZBEZEICHNUNG.MaxLength = 50
            Me.columnFIRMA.MaxLength = 500
            Me.columnANREDE.MaxLength = 70
            Me.columnVORNAME.MaxLength = 70
            Me.columnNAME.MaxLength = 70
            Me.columnORTTEIL.MaxLength = 70
            Me.columnSTRASSE.MaxLength = 70
            Me.columnPLZ.MaxLength = 10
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
            Me.columnTELEFON.MaxLength = 50
            Me.columnTELEFAX.MaxLength = 50
            Me.columnMOBIL.MaxLength = 50
            Me.columnEMAIL.MaxLength = 150
            Me.columnINTERNET.MaxLength = 150
            Me.columnSOCIALMEDIA.MaxLength = 150
            Me.columnVOIP.MaxLength = 150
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
            Me.columnUID_NUMMER.MaxLength = 25
            Me.columnSTEUERNUMMER.MaxLength = 25
            Me.columnBANK_KONTO.MaxLength = 60
            Me.columnIBAN.MaxLength = 100
            Me.columnBIC.MaxLength = 60
            Me.columnBANK_NUMMER.MaxLength = 8
            Me.columnBANK_LANG.MaxLength = 120
            Me.columnBANK_KURZ.MaxLength = 25
            Me.columnRTF_BERICHTINFO.MaxLength = 2147483647
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_ADR_MANDANT_SELRow() As midetor_REP_ADR_MANDANT_SELRow
            Return CType(Me.NewRow,midetor_REP_ADR_MANDANT_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New midetor_REP_ADR_MANDANT_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(midetor_REP_ADR_MANDANT_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.midetor_REP_ADR_MANDANT_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_MANDANT_SELRowChanged(Me, New midetor_REP_ADR_MANDANT_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_MANDANT_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.midetor_REP_ADR_MANDANT_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_MANDANT_SELRowChanging(Me, New midetor_REP_ADR_MANDANT_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_MANDANT_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.midetor_REP_ADR_MANDANT_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_MANDANT_SELRowDeleted(Me, New midetor_REP_ADR_MANDANT_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_MANDANT_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.midetor_REP_ADR_MANDANT_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_MANDANT_SELRowDeleting(Me, New midetor_REP_ADR_MANDANT_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_MANDANT_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removewfp_REP_ADR_MANDANT_SELRow(ByVal row As midetor_REP_ADR_MANDANT_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsStehProtokol = New dsStehProtokol
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "midetor_REP_ADR_MANDANT_SELDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
