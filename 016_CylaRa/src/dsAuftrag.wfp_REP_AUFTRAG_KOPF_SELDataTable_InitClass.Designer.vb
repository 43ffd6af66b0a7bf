Option Strict Off
Option Explicit On

Partial Public Class dsAuftrag
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class wfp_REP_AUFTRAG_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_AUFTRAG_KOPF_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnNAME = New Global.System.Data.DataColumn("NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnKOPF_TEXT = New Global.System.Data.DataColumn("KOPF_TEXT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKOPF_TEXT)
            Me.columnADR_AUFTRAGGEBERNUMMER = New Global.System.Data.DataColumn("ADR_AUFTRAGGEBERNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_AUFTRAGGEBERNUMMER)
            Me.columnADR_AUFTRAGGEBERKURZBEZEICHNUNG = New Global.System.Data.DataColumn("ADR_AUFTRAGGEBERKURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_AUFTRAGGEBERKURZBEZEICHNUNG)
            Me.columnADR_ANSPRECHNUMMER = New Global.System.Data.DataColumn("ADR_ANSPRECHNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECHNUMMER)
            Me.columnADR_ANSPRECHKURZBEZEICHNUNG = New Global.System.Data.DataColumn("ADR_ANSPRECHKURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECHKURZBEZEICHNUNG)
            Me.columnADR_RECHNUNGNUMMER = New Global.System.Data.DataColumn("ADR_RECHNUNGNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_RECHNUNGNUMMER)
            Me.columnADR_RECHNUNGKURZBEZEICHNUNG = New Global.System.Data.DataColumn("ADR_RECHNUNGKURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_RECHNUNGKURZBEZEICHNUNG)
            Me.columnADR_INTER_ZUSTANDNUMMER = New Global.System.Data.DataColumn("ADR_INTER_ZUSTANDNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTANDNUMMER)
            Me.columnADR_INTER_ZUSTANDKURZBEZEICHNUNG = New Global.System.Data.DataColumn("ADR_INTER_ZUSTANDKURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTANDKURZBEZEICHNUNG)
            Me.columnRECH_SEND_ANSPP = New Global.System.Data.DataColumn("RECH_SEND_ANSPP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRECH_SEND_ANSPP)
            Me.columnBESCHREIBUNG = New Global.System.Data.DataColumn("BESCHREIBUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBESCHREIBUNG)
            Me.columnDATUM_ABSCHLIESEN = New Global.System.Data.DataColumn("DATUM_ABSCHLIESEN", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ABSCHLIESEN)
            Me.columnDATUM_VON = New Global.System.Data.DataColumn("DATUM_VON", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_VON)
            Me.columnDATUM_BIS = New Global.System.Data.DataColumn("DATUM_BIS", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_BIS)
            Me.columnACL_KURZ = New Global.System.Data.DataColumn("ACL_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_KURZ)
            Me.columnACL_LANG = New Global.System.Data.DataColumn("ACL_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACL_LANG)
            Me.columnINTERTN_NOTIZ = New Global.System.Data.DataColumn("INTERTN_NOTIZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINTERTN_NOTIZ)
            Me.columnDATUM_1_BEARBEITUNG = New Global.System.Data.DataColumn("DATUM_1_BEARBEITUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_1_BEARBEITUNG)
            Me.columnDATUM_1_KONTAKT = New Global.System.Data.DataColumn("DATUM_1_KONTAKT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_1_KONTAKT)
            Me.columnDATUM_1_BESICHTIGUNG = New Global.System.Data.DataColumn("DATUM_1_BESICHTIGUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_1_BESICHTIGUNG)
            Me.columnAUFTRAGSORT = New Global.System.Data.DataColumn("AUFTRAGSORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUFTRAGSORT)
            Me.columnID_MASCHINENBUCH = New Global.System.Data.DataColumn("ID_MASCHINENBUCH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_MASCHINENBUCH)
            Me.columnMASCHINENBUCHNUMMER = New Global.System.Data.DataColumn("MASCHINENBUCHNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASCHINENBUCHNUMMER)
            Me.columnMASCHINENBUCHNAME = New Global.System.Data.DataColumn("MASCHINENBUCHNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASCHINENBUCHNAME)
            Me.columnKOORDINATE_Y = New Global.System.Data.DataColumn("KOORDINATE_Y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKOORDINATE_Y)
            Me.columnKOORDINATE_X = New Global.System.Data.DataColumn("KOORDINATE_X", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKOORDINATE_X)
            Me.columnLATITUDE = New Global.System.Data.DataColumn("LATITUDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLATITUDE)
            Me.columnLONGITUDE = New Global.System.Data.DataColumn("LONGITUDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLONGITUDE)
            Me.columnT_NA_KURZ = New Global.System.Data.DataColumn("T_NA_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NA_KURZ)
            Me.columnT_NA_LANG = New Global.System.Data.DataColumn("T_NA_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NA_LANG)
            Me.columnT_KALAMITAET_KURZ = New Global.System.Data.DataColumn("T_KALAMITAET_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KALAMITAET_KURZ)
            Me.columnT_KALAMITAET_LANG = New Global.System.Data.DataColumn("T_KALAMITAET_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KALAMITAET_LANG)
            Me.columnWO_KURZ = New Global.System.Data.DataColumn("WO_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWO_KURZ)
            Me.columnWO_LANG = New Global.System.Data.DataColumn("WO_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWO_LANG)
            Me.columnT_GEMARKUNG_GEMARKUNG = New Global.System.Data.DataColumn("T_GEMARKUNG_GEMARKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_GEMARKUNG_GEMARKUNG)
            Me.columnT_RELTABLE1_KURZ = New Global.System.Data.DataColumn("T_RELTABLE1_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_KURZ)
            Me.columnT_RELTABLE1_LANG = New Global.System.Data.DataColumn("T_RELTABLE1_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE1_LANG)
            Me.columnT_RELTABLE2_KURZ = New Global.System.Data.DataColumn("T_RELTABLE2_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_KURZ)
            Me.columnT_RELTABLE2_LANG = New Global.System.Data.DataColumn("T_RELTABLE2_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE2_LANG)
            Me.columnT_RELTABLE3_KURZ = New Global.System.Data.DataColumn("T_RELTABLE3_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_KURZ)
            Me.columnT_RELTABLE3_LANG = New Global.System.Data.DataColumn("T_RELTABLE3_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE3_LANG)
            Me.columnT_RELTABLE4_KURZ = New Global.System.Data.DataColumn("T_RELTABLE4_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE4_KURZ)
            Me.columnT_RELTABLE4_LANG = New Global.System.Data.DataColumn("T_RELTABLE4_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE4_LANG)
            Me.columnT_RELTABLE5_KURZ = New Global.System.Data.DataColumn("T_RELTABLE5_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE5_KURZ)
            Me.columnT_RELTABLE5_LANG = New Global.System.Data.DataColumn("T_RELTABLE5_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RELTABLE5_LANG)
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
            Me.columnT_AUFTRAG_PRIORITAT_NUMMER = New Global.System.Data.DataColumn("T_AUFTRAG_PRIORITAT_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_AUFTRAG_PRIORITAT_NUMMER)
            Me.columnT_AUFTRAG_PRIORITAT_LANG = New Global.System.Data.DataColumn("T_AUFTRAG_PRIORITAT_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_AUFTRAG_PRIORITAT_LANG)
            Me.columnT_AUFTRAG_STATUS_NUMMER = New Global.System.Data.DataColumn("T_AUFTRAG_STATUS_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_AUFTRAG_STATUS_NUMMER)
            Me.columnT_AUFTRAG_STATUS_LANG = New Global.System.Data.DataColumn("T_AUFTRAG_STATUS_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_AUFTRAG_STATUS_LANG)
            Me.columnERLEDIGUNG_PROZENT = New Global.System.Data.DataColumn("ERLEDIGUNG_PROZENT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnERLEDIGUNG_PROZENT)
            Me.columnZUSTEXT1 = New Global.System.Data.DataColumn("ZUSTEXT1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUSTEXT1)
            Me.columnZUSTEXT2 = New Global.System.Data.DataColumn("ZUSTEXT2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZUSTEXT2)
            Me.columnADR_AUFTRAGGEBER_NUMMER = New Global.System.Data.DataColumn("ADR_AUFTRAGGEBER_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_AUFTRAGGEBER_NUMMER)
            Me.columnADR_AUFTRAGGEBER_FIRMA = New Global.System.Data.DataColumn("ADR_AUFTRAGGEBER_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_AUFTRAGGEBER_FIRMA)
            Me.columnADR_AUFTRAGGEBER_NAME = New Global.System.Data.DataColumn("ADR_AUFTRAGGEBER_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_AUFTRAGGEBER_NAME)
            Me.columnADR_AUFTRAGGEBER_STRASSE = New Global.System.Data.DataColumn("ADR_AUFTRAGGEBER_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_AUFTRAGGEBER_STRASSE)
            Me.columnADR_AUFTRAGGEBER_ORT = New Global.System.Data.DataColumn("ADR_AUFTRAGGEBER_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_AUFTRAGGEBER_ORT)
            Me.columnADR_AUFTRAGGEBER_FREINUM1 = New Global.System.Data.DataColumn("ADR_AUFTRAGGEBER_FREINUM1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_AUFTRAGGEBER_FREINUM1)
            Me.columnADR_ANSPRECH_NUMMER = New Global.System.Data.DataColumn("ADR_ANSPRECH_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECH_NUMMER)
            Me.columnADR_ANSPRECH_FIRMA = New Global.System.Data.DataColumn("ADR_ANSPRECH_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECH_FIRMA)
            Me.columnADR_ANSPRECH_NAME = New Global.System.Data.DataColumn("ADR_ANSPRECH_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECH_NAME)
            Me.columnADR_ANSPRECH_STRASSE = New Global.System.Data.DataColumn("ADR_ANSPRECH_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECH_STRASSE)
            Me.columnADR_ANSPRECH_ORT = New Global.System.Data.DataColumn("ADR_ANSPRECH_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECH_ORT)
            Me.columnADR_ANSPRECH_FREINUM1 = New Global.System.Data.DataColumn("ADR_ANSPRECH_FREINUM1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ANSPRECH_FREINUM1)
            Me.columnADR_RECHNUNG_NUMMER = New Global.System.Data.DataColumn("ADR_RECHNUNG_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_RECHNUNG_NUMMER)
            Me.columnADR_RECHNUNG_FIRMA = New Global.System.Data.DataColumn("ADR_RECHNUNG_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_RECHNUNG_FIRMA)
            Me.columnADR_RECHNUNG_NAME = New Global.System.Data.DataColumn("ADR_RECHNUNG_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_RECHNUNG_NAME)
            Me.columnADR_RECHNUNG_STRASSE = New Global.System.Data.DataColumn("ADR_RECHNUNG_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_RECHNUNG_STRASSE)
            Me.columnADR_RECHNUNG_ORT = New Global.System.Data.DataColumn("ADR_RECHNUNG_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_RECHNUNG_ORT)
            Me.columnADR_RECHNUNG_FREINUM1 = New Global.System.Data.DataColumn("ADR_RECHNUNG_FREINUM1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_RECHNUNG_FREINUM1)
            Me.columnADR_INTER_ZUSTAND_NUMMER = New Global.System.Data.DataColumn("ADR_INTER_ZUSTAND_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTAND_NUMMER)
            Me.columnADR_INTER_ZUSTAND_FIRMA = New Global.System.Data.DataColumn("ADR_INTER_ZUSTAND_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTAND_FIRMA)
            Me.columnADR_INTER_ZUSTAND_NAME = New Global.System.Data.DataColumn("ADR_INTER_ZUSTAND_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTAND_NAME)
            Me.columnADR_INTER_ZUSTAND_STRASSE = New Global.System.Data.DataColumn("ADR_INTER_ZUSTAND_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTAND_STRASSE)
            Me.columnADR_INTER_ZUSTAND_ORT = New Global.System.Data.DataColumn("ADR_INTER_ZUSTAND_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTAND_ORT)
            Me.columnADR_INTER_ZUSTAND_FREINUM1 = New Global.System.Data.DataColumn("ADR_INTER_ZUSTAND_FREINUM1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTAND_FREINUM1)
            Me.columnRECH_SEND_ANSPP_TEXT = New Global.System.Data.DataColumn("RECH_SEND_ANSPP_TEXT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRECH_SEND_ANSPP_TEXT)
            Me.columnADR_INTER_ZUSTAND_NACHNAME = New Global.System.Data.DataColumn("ADR_INTER_ZUSTAND_NACHNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTAND_NACHNAME)
            Me.columnADR_INTER_ZUSTAND_VORNAME = New Global.System.Data.DataColumn("ADR_INTER_ZUSTAND_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_INTER_ZUSTAND_VORNAME)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, false))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnNUMMER.MaxLength = 15
            Me.columnNAME.MaxLength = 50
            Me.columnKOPF_TEXT.ReadOnly = true
            Me.columnKOPF_TEXT.MaxLength = 11
            Me.columnADR_AUFTRAGGEBERNUMMER.MaxLength = 12
            Me.columnADR_AUFTRAGGEBERKURZBEZEICHNUNG.MaxLength = 50
            Me.columnADR_ANSPRECHNUMMER.MaxLength = 12
            Me.columnADR_ANSPRECHKURZBEZEICHNUNG.MaxLength = 50
            Me.columnADR_RECHNUNGNUMMER.MaxLength = 12
            Me.columnADR_RECHNUNGKURZBEZEICHNUNG.MaxLength = 50
            Me.columnADR_INTER_ZUSTANDNUMMER.MaxLength = 12
            Me.columnADR_INTER_ZUSTANDKURZBEZEICHNUNG.MaxLength = 50
            Me.columnBESCHREIBUNG.MaxLength = 250
            Me.columnACL_KURZ.MaxLength = 50
            Me.columnACL_LANG.MaxLength = 100
            Me.columnINTERTN_NOTIZ.MaxLength = 250
            Me.columnAUFTRAGSORT.MaxLength = 50
            Me.columnMASCHINENBUCHNUMMER.MaxLength = 10
            Me.columnMASCHINENBUCHNAME.MaxLength = 30
            Me.columnKOORDINATE_Y.ReadOnly = true
            Me.columnKOORDINATE_X.ReadOnly = true
            Me.columnLATITUDE.ReadOnly = true
            Me.columnLATITUDE.MaxLength = 15
            Me.columnLONGITUDE.ReadOnly = true
            Me.columnLONGITUDE.MaxLength = 15
            Me.columnT_NA_KURZ.MaxLength = 10
            Me.columnT_NA_LANG.MaxLength = 40
            Me.columnT_KALAMITAET_KURZ.MaxLength = 10
            Me.columnT_KALAMITAET_LANG.MaxLength = 40
            Me.columnWO_KURZ.ReadOnly = true
            Me.columnWO_KURZ.MaxLength = 155
            Me.columnWO_LANG.ReadOnly = true
            Me.columnWO_LANG.MaxLength = 77
            Me.columnT_GEMARKUNG_GEMARKUNG.MaxLength = 50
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
            Me.columnFREITEXT1.MaxLength = 50
            Me.columnFREITEXT2.MaxLength = 50
            Me.columnFREITEXT3.MaxLength = 50
            Me.columnFREITEXT4.MaxLength = 50
            Me.columnFREITEXT5.MaxLength = 50
            Me.columnT_AUFTRAG_PRIORITAT_NUMMER.MaxLength = 10
            Me.columnT_AUFTRAG_PRIORITAT_LANG.MaxLength = 40
            Me.columnT_AUFTRAG_STATUS_NUMMER.MaxLength = 10
            Me.columnT_AUFTRAG_STATUS_LANG.MaxLength = 40
            Me.columnZUSTEXT1.MaxLength = 2147483647
            Me.columnZUSTEXT2.MaxLength = 2147483647
            Me.columnADR_AUFTRAGGEBER_NUMMER.MaxLength = 12
            Me.columnADR_AUFTRAGGEBER_FIRMA.MaxLength = 500
            Me.columnADR_AUFTRAGGEBER_NAME.ReadOnly = true
            Me.columnADR_AUFTRAGGEBER_NAME.MaxLength = 141
            Me.columnADR_AUFTRAGGEBER_STRASSE.MaxLength = 70
            Me.columnADR_AUFTRAGGEBER_ORT.ReadOnly = true
            Me.columnADR_AUFTRAGGEBER_ORT.MaxLength = 81
            Me.columnADR_ANSPRECH_NUMMER.MaxLength = 12
            Me.columnADR_ANSPRECH_FIRMA.MaxLength = 500
            Me.columnADR_ANSPRECH_NAME.ReadOnly = true
            Me.columnADR_ANSPRECH_NAME.MaxLength = 141
            Me.columnADR_ANSPRECH_STRASSE.MaxLength = 70
            Me.columnADR_ANSPRECH_ORT.ReadOnly = true
            Me.columnADR_ANSPRECH_ORT.MaxLength = 81
            Me.columnADR_RECHNUNG_NUMMER.MaxLength = 12
            Me.columnADR_RECHNUNG_FIRMA.MaxLength = 500
            Me.columnADR_RECHNUNG_NAME.ReadOnly = true
            Me.columnADR_RECHNUNG_NAME.MaxLength = 141
            Me.columnADR_RECHNUNG_STRASSE.MaxLength = 70
            Me.columnADR_RECHNUNG_ORT.ReadOnly = true
            Me.columnADR_RECHNUNG_ORT.MaxLength = 81
            Me.columnADR_INTER_ZUSTAND_NUMMER.MaxLength = 12
            Me.columnADR_INTER_ZUSTAND_FIRMA.MaxLength = 500
            Me.columnADR_INTER_ZUSTAND_NAME.ReadOnly = true
            Me.columnADR_INTER_ZUSTAND_NAME.MaxLength = 141
            Me.columnADR_INTER_ZUSTAND_STRASSE.MaxLength = 70
            Me.columnADR_INTER_ZUSTAND_ORT.ReadOnly = true
            Me.columnADR_INTER_ZUSTAND_ORT.MaxLength = 81
            Me.columnRECH_SEND_ANSPP_TEXT.ReadOnly = true
            Me.columnRECH_SEND_ANSPP_TEXT.MaxLength = 4
            Me.columnADR_INTER_ZUSTAND_NACHNAME.MaxLength = 70
            Me.columnADR_INTER_ZUSTAND_VORNAME.MaxLength = 70
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Newwfp_REP_AUFTRAG_KOPF_SELRow() As wfp_REP_AUFTRAG_KOPF_SELRow
            Return CType(Me.NewRow,wfp_REP_AUFTRAG_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_AUFTRAG_KOPF_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_AUFTRAG_KOPF_SELRow)
        End Function
        
    End Class
    
End Class
