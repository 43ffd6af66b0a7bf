Imports System.Xml.Schema

Partial Public Class dsAuftrag
    Inherits DataSet

    Partial Public Class wfp_REP_ADR_MANDANT_SELDataTable
        Inherits TypedTableBase(Of wfp_REP_ADR_MANDANT_SELRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Private Sub InitClass()
            Me.columnID = New DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnGUID = New DataColumn("GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUID)
            Me.columnNUMMER = New DataColumn("NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnID_ACL = New DataColumn("ID_ACL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL)
            Me.columnACL = New DataColumn("ACL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL)
            Me.columnACLKURZ = New DataColumn("ACLKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLKURZ)
            Me.columnACLLANG = New DataColumn("ACLLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLLANG)
            Me.columnID_ACL_ORG = New DataColumn("ID_ACL_ORG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL_ORG)
            Me.columnACL_ORGKURZ = New DataColumn("ACL_ORGKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ORGKURZ)
            Me.columnACL_ORGLANG = New DataColumn("ACL_ORGLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_ORGLANG)
            Me.columnUSERSKURZ = New DataColumn("USERSKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERSKURZ)
            Me.columnUSERS_ANDKURZ = New DataColumn("USERS_ANDKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_ANDKURZ)
            Me.columnDATUM = New DataColumn("DATUM", GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnDATUM_ANDERUNG = New DataColumn("DATUM_ANDERUNG", GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG)
            Me.columnUNZULASSIG = New DataColumn("UNZULASSIG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNZULASSIG)
            Me.columnMATCHCODE = New DataColumn("MATCHCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMATCHCODE)
            Me.columnKURZBEZEICHNUNG = New DataColumn("KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZBEZEICHNUNG)
            Me.columnFIRMA = New DataColumn("FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRMA)
            Me.columnANREDE = New DataColumn("ANREDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANREDE)
            Me.columnVORNAME = New DataColumn("VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVORNAME)
            Me.columnNAME = New DataColumn("NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnORTTEIL = New DataColumn("ORTTEIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORTTEIL)
            Me.columnSTRASSE = New DataColumn("STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRASSE)
            Me.columnPLZ = New DataColumn("PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ)
            Me.columnORT = New DataColumn("ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT)
            Me.columnADRESSE = New DataColumn("ADRESSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRESSE)
            Me.columnFULL_ADR = New DataColumn("FULL_ADR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFULL_ADR)
            Me.columnID_T_NATIONEN = New DataColumn("ID_T_NATIONEN", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NATIONEN)
            Me.columnT_NATIONENKURZ_INTER = New DataColumn("T_NATIONENKURZ_INTER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENKURZ_INTER)
            Me.columnT_NATIONENKURZ_NATIO = New DataColumn("T_NATIONENKURZ_NATIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENKURZ_NATIO)
            Me.columnT_NATIONENLANG = New DataColumn("T_NATIONENLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONENLANG)
            Me.columnID_T_BUNDESLAND = New DataColumn("ID_T_BUNDESLAND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_BUNDESLAND)
            Me.columnT_BUNDESLANDKURZ = New DataColumn("T_BUNDESLANDKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_BUNDESLANDKURZ)
            Me.columnT_BUNDESLANDLANG = New DataColumn("T_BUNDESLANDLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_BUNDESLANDLANG)
            Me.columnID_T_LANDKREIS = New DataColumn("ID_T_LANDKREIS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_LANDKREIS)
            Me.columnT_LANDKREISNUMMER = New DataColumn("T_LANDKREISNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISNUMMER)
            Me.columnT_LANDKREISKURZ = New DataColumn("T_LANDKREISKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISKURZ)
            Me.columnT_LANDKREISLANG = New DataColumn("T_LANDKREISLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LANDKREISLANG)
            Me.columnSTRASSE_LI = New DataColumn("STRASSE_LI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTRASSE_LI)
            Me.columnPLZ_LI = New DataColumn("PLZ_LI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLZ_LI)
            Me.columnORT_LI = New DataColumn("ORT_LI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORT_LI)
            Me.columnID_T_NATIONEN_LI = New DataColumn("ID_T_NATIONEN_LI", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NATIONEN_LI)
            Me.columnT_NATIONEN_LIKURZ_INTER = New DataColumn("T_NATIONEN_LIKURZ_INTER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LIKURZ_INTER)
            Me.columnT_NATIONEN_LIKURZ_NATIO = New DataColumn("T_NATIONEN_LIKURZ_NATIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LIKURZ_NATIO)
            Me.columnT_NATIONEN_LILANG = New DataColumn("T_NATIONEN_LILANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NATIONEN_LILANG)
            Me.columnTELEFON = New DataColumn("TELEFON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFON)
            Me.columnTELEFAX = New DataColumn("TELEFAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTELEFAX)
            Me.columnMOBIL = New DataColumn("MOBIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOBIL)
            Me.columnEMAIL = New DataColumn("EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEMAIL)
            Me.columnINTERNET = New DataColumn("INTERNET", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINTERNET)
            Me.columnSOCIALMEDIA = New DataColumn("SOCIALMEDIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSOCIALMEDIA)
            Me.columnVOIP = New DataColumn("VOIP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVOIP)
            Me.columnGEBURTSDATUM = New DataColumn("GEBURTSDATUM", GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGEBURTSDATUM)
            Me.columnBEMERKUNG = New DataColumn("BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG)
            Me.columnIST_BANKEINZUG_BEITRAG = New DataColumn("IST_BANKEINZUG_BEITRAG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANKEINZUG_BEITRAG)
            Me.columnIST_RECHNUNG_BEITRAG = New DataColumn("IST_RECHNUNG_BEITRAG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_RECHNUNG_BEITRAG)
            Me.columnIST_BANK_EINZUG = New DataColumn("IST_BANK_EINZUG", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANK_EINZUG)
            Me.columnIST_BANK_UEBERW = New DataColumn("IST_BANK_UEBERW", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_BANK_UEBERW)
            Me.columnIST_KLEINMENGEN = New DataColumn("IST_KLEINMENGEN", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_KLEINMENGEN)
            Me.columnNL_GUID_WEBFIRMA = New DataColumn("NL_GUID_WEBFIRMA", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNL_GUID_WEBFIRMA)
            Me.columnID_KONTO_DEBITOR = New DataColumn("ID_KONTO_DEBITOR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KONTO_DEBITOR)
            Me.columnKONTO_DEBITORNUMMER = New DataColumn("KONTO_DEBITORNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORNUMMER)
            Me.columnKONTO_DEBITORKURZ = New DataColumn("KONTO_DEBITORKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORKURZ)
            Me.columnKONTO_DEBITORLANG = New DataColumn("KONTO_DEBITORLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_DEBITORLANG)
            Me.columnID_KONTO_KREDITOR = New DataColumn("ID_KONTO_KREDITOR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_KONTO_KREDITOR)
            Me.columnKONTO_KREDITORNUMMER = New DataColumn("KONTO_KREDITORNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORNUMMER)
            Me.columnKONTO_KREDITORKURZ = New DataColumn("KONTO_KREDITORKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORKURZ)
            Me.columnKONTO_KREDITORLANG = New DataColumn("KONTO_KREDITORLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKONTO_KREDITORLANG)
            Me.columnFIBU_DEBITORKONTO = New DataColumn("FIBU_DEBITORKONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIBU_DEBITORKONTO)
            Me.columnFIBU_KREDITORKONTO = New DataColumn("FIBU_KREDITORKONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIBU_KREDITORKONTO)
            Me.columnSKONTOTAGE1 = New DataColumn("SKONTOTAGE1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE1)
            Me.columnSKONTO1 = New DataColumn("SKONTO1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO1)
            Me.columnSKONTOTAGE2 = New DataColumn("SKONTOTAGE2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE2)
            Me.columnSKONTO2 = New DataColumn("SKONTO2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO2)
            Me.columnNETTOTAGE = New DataColumn("NETTOTAGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE)
            Me.columnLOGO = New DataColumn("LOGO", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOGO)
            Me.columnID_USERS = New DataColumn("ID_USERS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS)
            Me.columnID_USERS_ANDERUNG = New DataColumn("ID_USERS_ANDERUNG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_ANDERUNG)
            Me.columnUID_NUMMER = New DataColumn("UID_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUID_NUMMER)
            Me.columnSTEUERNUMMER = New DataColumn("STEUERNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTEUERNUMMER)
            Me.columnBANK_KONTO = New DataColumn("BANK_KONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANK_KONTO)
            Me.columnIBAN = New DataColumn("IBAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIBAN)
            Me.columnBIC = New DataColumn("BIC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBIC)
            Me.columnBANK_NUMMER = New DataColumn("BANK_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANK_NUMMER)
            Me.columnBANK_LANG = New DataColumn("BANK_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANK_LANG)
            Me.columnBANK_KURZ = New DataColumn("BANK_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANK_KURZ)
            Me.columnRTF_BERICHTINFO = New DataColumn("RTF_BERICHTINFO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTF_BERICHTINFO)
            Me.columnID.AutoIncrement = True
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = False
            Me.columnID.ReadOnly = True
            Me.columnGUID.AllowDBNull = False
            Me.columnNUMMER.AllowDBNull = False
            Me.columnNUMMER.MaxLength = 12
            Me.columnID_ACL.AllowDBNull = False
            Me.columnACL.MaxLength = 10
            Me.columnACLKURZ.MaxLength = 50
            Me.columnACLLANG.MaxLength = 100
            Me.columnACL_ORGKURZ.MaxLength = 50
            Me.columnACL_ORGLANG.MaxLength = 100
            Me.columnUSERSKURZ.MaxLength = 50
            Me.columnUSERS_ANDKURZ.MaxLength = 50
            Me.columnDATUM.AllowDBNull = False
            Me.columnDATUM_ANDERUNG.AllowDBNull = False
            Me.columnUNZULASSIG.AllowDBNull = False
            Me.columnMATCHCODE.MaxLength = 20
            Me.columnKURZBEZEICHNUNG.AllowDBNull = False
            Me.columnKURZBEZEICHNUNG.MaxLength = 50
            Me.columnFIRMA.ReadOnly = True
            Me.columnFIRMA.MaxLength = 500
            Me.columnANREDE.ReadOnly = True
            Me.columnANREDE.MaxLength = 70
            Me.columnVORNAME.ReadOnly = True
            Me.columnVORNAME.MaxLength = 70
            Me.columnNAME.ReadOnly = True
            Me.columnNAME.MaxLength = 70
            Me.columnORTTEIL.MaxLength = 70
            Me.columnSTRASSE.ReadOnly = True
            Me.columnSTRASSE.MaxLength = 70
            Me.columnPLZ.ReadOnly = True
            Me.columnPLZ.MaxLength = 10
            Me.columnORT.ReadOnly = True
            Me.columnORT.MaxLength = 70
            Me.columnADRESSE.ReadOnly = True
            Me.columnADRESSE.MaxLength = 154
            Me.columnFULL_ADR.ReadOnly = True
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
            Me.columnTELEFON.ReadOnly = True
            Me.columnTELEFON.MaxLength = 50
            Me.columnTELEFAX.ReadOnly = True
            Me.columnTELEFAX.MaxLength = 50
            Me.columnMOBIL.MaxLength = 50
            Me.columnEMAIL.MaxLength = 150
            Me.columnINTERNET.MaxLength = 150
            Me.columnSOCIALMEDIA.MaxLength = 150
            Me.columnVOIP.MaxLength = 150
            Me.columnBEMERKUNG.MaxLength = 2000
            Me.columnIST_BANKEINZUG_BEITRAG.AllowDBNull = False
            Me.columnIST_RECHNUNG_BEITRAG.AllowDBNull = False
            Me.columnIST_BANK_EINZUG.AllowDBNull = False
            Me.columnIST_BANK_UEBERW.AllowDBNull = False
            Me.columnIST_KLEINMENGEN.AllowDBNull = False
            Me.columnKONTO_DEBITORNUMMER.MaxLength = 10
            Me.columnKONTO_DEBITORKURZ.MaxLength = 10
            Me.columnKONTO_DEBITORLANG.MaxLength = 80
            Me.columnKONTO_KREDITORNUMMER.MaxLength = 10
            Me.columnKONTO_KREDITORKURZ.MaxLength = 10
            Me.columnKONTO_KREDITORLANG.MaxLength = 80
            Me.columnFIBU_DEBITORKONTO.MaxLength = 25
            Me.columnFIBU_KREDITORKONTO.MaxLength = 25
            Me.columnID_USERS.AllowDBNull = False
            Me.columnID_USERS_ANDERUNG.AllowDBNull = False
            Me.columnUID_NUMMER.ReadOnly = True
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Function Newwfp_REP_ADR_MANDANT_SELRow() As wfp_REP_ADR_MANDANT_SELRow
            Return CType(Me.NewRow, wfp_REP_ADR_MANDANT_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New wfp_REP_ADR_MANDANT_SELRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_ADR_MANDANT_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_ADR_MANDANT_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_ADR_MANDANT_SELRowChanged(Me, New wfp_REP_ADR_MANDANT_SELRowChangeEvent(CType(e.Row, wfp_REP_ADR_MANDANT_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.wfp_REP_ADR_MANDANT_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_ADR_MANDANT_SELRowChanging(Me, New wfp_REP_ADR_MANDANT_SELRowChangeEvent(CType(e.Row, wfp_REP_ADR_MANDANT_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.wfp_REP_ADR_MANDANT_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_ADR_MANDANT_SELRowDeleted(Me, New wfp_REP_ADR_MANDANT_SELRowChangeEvent(CType(e.Row, wfp_REP_ADR_MANDANT_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.wfp_REP_ADR_MANDANT_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_ADR_MANDANT_SELRowDeleting(Me, New wfp_REP_ADR_MANDANT_SELRowChangeEvent(CType(e.Row, wfp_REP_ADR_MANDANT_SELRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Sub Removewfp_REP_ADR_MANDANT_SELRow(ByVal row As wfp_REP_ADR_MANDANT_SELRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
            Dim ds As dsAuftrag = New dsAuftrag()
            Dim any1 As XmlSchemaAny = New XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As XmlSchemaAny = New XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "wfp_REP_ADR_MANDANT_SELDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As XmlSchema = ds.GetSchemaSerializable()
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try
                    Dim schema As XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator()
                    Do While schemas.MoveNext()
                        schema = CType(schemas.Current, XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte() = s2.ReadByte()))

                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

End Class
