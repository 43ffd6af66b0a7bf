Option Strict Off
Option Explicit On

Partial Public Class dsBM
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_BM_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_BM_KOPF_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnNAME = New Global.System.Data.DataColumn("NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnID_ACL = New Global.System.Data.DataColumn("ID_ACL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnDATUM_ANDERUNG = New Global.System.Data.DataColumn("DATUM_ANDERUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG)
            Me.columnDATUM_GESPERRT = New Global.System.Data.DataColumn("DATUM_GESPERRT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_GESPERRT)
            Me.columnDATUM_FREIGABE = New Global.System.Data.DataColumn("DATUM_FREIGABE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_FREIGABE)
            Me.columnDATUM_ABFUHR_VON = New Global.System.Data.DataColumn("DATUM_ABFUHR_VON", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ABFUHR_VON)
            Me.columnDATUM_ABFUHR_BIS = New Global.System.Data.DataColumn("DATUM_ABFUHR_BIS", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ABFUHR_BIS)
            Me.columnID_ADR_HOLZBEARBEITER = New Global.System.Data.DataColumn("ID_ADR_HOLZBEARBEITER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_HOLZBEARBEITER)
            Me.columnID_ADR_KU = New Global.System.Data.DataColumn("ID_ADR_KU", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_KU)
            Me.columnID_ADR_TRANS = New Global.System.Data.DataColumn("ID_ADR_TRANS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_TRANS)
            Me.columnID_ADR_ANSPP_LIEFER = New Global.System.Data.DataColumn("ID_ADR_ANSPP_LIEFER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_ANSPP_LIEFER)
            Me.columnID_ADR_ANSPP = New Global.System.Data.DataColumn("ID_ADR_ANSPP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_ANSPP)
            Me.columnID_VERTRAG_KOPF = New Global.System.Data.DataColumn("ID_VERTRAG_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_VERTRAG_KOPF)
            Me.columnT_LIEFERART_KURZ = New Global.System.Data.DataColumn("T_LIEFERART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_KURZ)
            Me.columnT_LIEFERART_LANG = New Global.System.Data.DataColumn("T_LIEFERART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_LANG)
            Me.columnT_HABART_KURZ = New Global.System.Data.DataColumn("T_HABART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HABART_KURZ)
            Me.columnT_HABART_LANG = New Global.System.Data.DataColumn("T_HABART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HABART_LANG)
            Me.columnBEMERKUNG_INTERN = New Global.System.Data.DataColumn("BEMERKUNG_INTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_INTERN)
            Me.columnBEMERKUNG_EXTERN = New Global.System.Data.DataColumn("BEMERKUNG_EXTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_EXTERN)
            Me.columnKAUFNUMMER = New Global.System.Data.DataColumn("KAUFNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKAUFNUMMER)
            Me.columnVERTRAG_NUMMER = New Global.System.Data.DataColumn("VERTRAG_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVERTRAG_NUMMER)
            Me.columnLIEFER_ADR_KURZBEZEICHNUNG = New Global.System.Data.DataColumn("LIEFER_ADR_KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_KURZBEZEICHNUNG)
            Me.columnLIEFER_ADR_FIRMA = New Global.System.Data.DataColumn("LIEFER_ADR_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_FIRMA)
            Me.columnLIEFER_ADR_ANREDE = New Global.System.Data.DataColumn("LIEFER_ADR_ANREDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_ANREDE)
            Me.columnLIEFER_ADR_VORNAME = New Global.System.Data.DataColumn("LIEFER_ADR_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_VORNAME)
            Me.columnLIEFER_ADR_NAME = New Global.System.Data.DataColumn("LIEFER_ADR_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_NAME)
            Me.columnLIEFER_ADR_STRASSE = New Global.System.Data.DataColumn("LIEFER_ADR_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_STRASSE)
            Me.columnLIEFER_ADR_PLZ = New Global.System.Data.DataColumn("LIEFER_ADR_PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_PLZ)
            Me.columnLIEFER_ADR_ORT = New Global.System.Data.DataColumn("LIEFER_ADR_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_ORT)
            Me.columnLIEFER_ADR_TELEFON = New Global.System.Data.DataColumn("LIEFER_ADR_TELEFON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_TELEFON)
            Me.columnLIEFER_ADR_TELEFAX = New Global.System.Data.DataColumn("LIEFER_ADR_TELEFAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_TELEFAX)
            Me.columnLIEFER_ADR_MOBIL = New Global.System.Data.DataColumn("LIEFER_ADR_MOBIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_MOBIL)
            Me.columnLIEFER_ADR_EMAIL = New Global.System.Data.DataColumn("LIEFER_ADR_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIEFER_ADR_EMAIL)
            Me.columnKU_ADR_KURZBEZEICHNUNG = New Global.System.Data.DataColumn("KU_ADR_KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_KURZBEZEICHNUNG)
            Me.columnKU_ADR_FIRMA = New Global.System.Data.DataColumn("KU_ADR_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_FIRMA)
            Me.columnKU_ADR_ANREDE = New Global.System.Data.DataColumn("KU_ADR_ANREDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_ANREDE)
            Me.columnKU_ADR_VORNAME = New Global.System.Data.DataColumn("KU_ADR_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_VORNAME)
            Me.columnKU_ADR_NAME = New Global.System.Data.DataColumn("KU_ADR_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_NAME)
            Me.columnKU_ADR_STRASSE = New Global.System.Data.DataColumn("KU_ADR_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_STRASSE)
            Me.columnKU_ADR_PLZ = New Global.System.Data.DataColumn("KU_ADR_PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_PLZ)
            Me.columnKU_ADR_ORT = New Global.System.Data.DataColumn("KU_ADR_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_ORT)
            Me.columnKU_ADR_TELEFON = New Global.System.Data.DataColumn("KU_ADR_TELEFON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_TELEFON)
            Me.columnKU_ADR_TELEFAX = New Global.System.Data.DataColumn("KU_ADR_TELEFAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_TELEFAX)
            Me.columnKU_ADR_MOBIL = New Global.System.Data.DataColumn("KU_ADR_MOBIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_MOBIL)
            Me.columnKU_ADR_EMAIL = New Global.System.Data.DataColumn("KU_ADR_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKU_ADR_EMAIL)
            Me.columnTRANSP_ADR_KURZBEZEICHNUNG = New Global.System.Data.DataColumn("TRANSP_ADR_KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_KURZBEZEICHNUNG)
            Me.columnTRANSP_ADR_FIRMA = New Global.System.Data.DataColumn("TRANSP_ADR_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_FIRMA)
            Me.columnTRANSP_ADR_ANREDE = New Global.System.Data.DataColumn("TRANSP_ADR_ANREDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_ANREDE)
            Me.columnTRANSP_ADR_VORNAME = New Global.System.Data.DataColumn("TRANSP_ADR_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_VORNAME)
            Me.columnTRANSP_ADR_NAME = New Global.System.Data.DataColumn("TRANSP_ADR_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_NAME)
            Me.columnTRANSP_ADR_STRASSE = New Global.System.Data.DataColumn("TRANSP_ADR_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_STRASSE)
            Me.columnTRANSP_ADR_PLZ = New Global.System.Data.DataColumn("TRANSP_ADR_PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_PLZ)
            Me.columnTRANSP_ADR_ORT = New Global.System.Data.DataColumn("TRANSP_ADR_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_ORT)
            Me.columnTRANSP_ADR_TELEFON = New Global.System.Data.DataColumn("TRANSP_ADR_TELEFON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_TELEFON)
            Me.columnTRANSP_ADR_TELEFAX = New Global.System.Data.DataColumn("TRANSP_ADR_TELEFAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_TELEFAX)
            Me.columnTRANSP_ADR_MOBIL = New Global.System.Data.DataColumn("TRANSP_ADR_MOBIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_MOBIL)
            Me.columnTRANSP_ADR_EMAIL = New Global.System.Data.DataColumn("TRANSP_ADR_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANSP_ADR_EMAIL)
            Me.columnANSP_ADR_KURZBEZEICHNUNG = New Global.System.Data.DataColumn("ANSP_ADR_KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_KURZBEZEICHNUNG)
            Me.columnANSP_ADR_FIRMA = New Global.System.Data.DataColumn("ANSP_ADR_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_FIRMA)
            Me.columnANSP_ADR_ANREDE = New Global.System.Data.DataColumn("ANSP_ADR_ANREDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_ANREDE)
            Me.columnANSP_ADR_VORNAME = New Global.System.Data.DataColumn("ANSP_ADR_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_VORNAME)
            Me.columnANSP_ADR_NAME = New Global.System.Data.DataColumn("ANSP_ADR_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_NAME)
            Me.columnANSP_ADR_STRASSE = New Global.System.Data.DataColumn("ANSP_ADR_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_STRASSE)
            Me.columnANSP_ADR_PLZ = New Global.System.Data.DataColumn("ANSP_ADR_PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_PLZ)
            Me.columnANSP_ADR_ORT = New Global.System.Data.DataColumn("ANSP_ADR_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_ORT)
            Me.columnANSP_ADR_TELEFON = New Global.System.Data.DataColumn("ANSP_ADR_TELEFON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_TELEFON)
            Me.columnANSP_ADR_TELEFAX = New Global.System.Data.DataColumn("ANSP_ADR_TELEFAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_TELEFAX)
            Me.columnANSP_ADR_MOBIL = New Global.System.Data.DataColumn("ANSP_ADR_MOBIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_MOBIL)
            Me.columnANSP_ADR_EMAIL = New Global.System.Data.DataColumn("ANSP_ADR_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANSP_ADR_EMAIL)
            Me.columnHOLZ_ADR_KURZBEZEICHNUNG = New Global.System.Data.DataColumn("HOLZ_ADR_KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_KURZBEZEICHNUNG)
            Me.columnHOLZ_ADR_FIRMA = New Global.System.Data.DataColumn("HOLZ_ADR_FIRMA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_FIRMA)
            Me.columnHOLZ_ADR_ANREDE = New Global.System.Data.DataColumn("HOLZ_ADR_ANREDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_ANREDE)
            Me.columnHOLZ_ADR_VORNAME = New Global.System.Data.DataColumn("HOLZ_ADR_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_VORNAME)
            Me.columnHOLZ_ADR_NAME = New Global.System.Data.DataColumn("HOLZ_ADR_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_NAME)
            Me.columnHOLZ_ADR_STRASSE = New Global.System.Data.DataColumn("HOLZ_ADR_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_STRASSE)
            Me.columnHOLZ_ADR_PLZ = New Global.System.Data.DataColumn("HOLZ_ADR_PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_PLZ)
            Me.columnHOLZ_ADR_ORT = New Global.System.Data.DataColumn("HOLZ_ADR_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_ORT)
            Me.columnHOLZ_ADR_TELEFON = New Global.System.Data.DataColumn("HOLZ_ADR_TELEFON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_TELEFON)
            Me.columnHOLZ_ADR_TELEFAX = New Global.System.Data.DataColumn("HOLZ_ADR_TELEFAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_TELEFAX)
            Me.columnHOLZ_ADR_MOBIL = New Global.System.Data.DataColumn("HOLZ_ADR_MOBIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_MOBIL)
            Me.columnHOLZ_ADR_EMAIL = New Global.System.Data.DataColumn("HOLZ_ADR_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_ADR_EMAIL)
            Me.columnKARTE = New Global.System.Data.DataColumn("KARTE", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKARTE)
            Me.columnDRUCK_NUR_UBERSICH = New Global.System.Data.DataColumn("DRUCK_NUR_UBERSICH", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDRUCK_NUR_UBERSICH)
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
            Me.columnFREICHECK1 = New Global.System.Data.DataColumn("FREICHECK1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREICHECK1)
            Me.columnFREICHECK2 = New Global.System.Data.DataColumn("FREICHECK2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREICHECK2)
            Me.columnFREICHECK3 = New Global.System.Data.DataColumn("FREICHECK3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREICHECK3)
            Me.columnFREICHECK4 = New Global.System.Data.DataColumn("FREICHECK4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREICHECK4)
            Me.columnFREICHECK5 = New Global.System.Data.DataColumn("FREICHECK5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREICHECK5)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnNAME.AllowDBNull = false
            Me.columnNAME.MaxLength = 20
            Me.columnID_ACL.AllowDBNull = false
            Me.columnDATUM.AllowDBNull = false
            Me.columnDATUM_ANDERUNG.AllowDBNull = false
            Me.columnID_ADR_HOLZBEARBEITER.AutoIncrement = true
            Me.columnID_ADR_HOLZBEARBEITER.AutoIncrementSeed = -1
            Me.columnID_ADR_HOLZBEARBEITER.AutoIncrementStep = -1
            Me.columnID_ADR_HOLZBEARBEITER.ReadOnly = true
            Me.columnT_LIEFERART_KURZ.MaxLength = 10
            Me.columnT_LIEFERART_LANG.MaxLength = 40
            Me.columnT_HABART_KURZ.MaxLength = 10
            Me.columnT_HABART_LANG.MaxLength = 40
            Me.columnBEMERKUNG_INTERN.MaxLength = 500
            Me.columnBEMERKUNG_EXTERN.MaxLength = 500
            Me.columnKAUFNUMMER.MaxLength = 50
            Me.columnVERTRAG_NUMMER.MaxLength = 20
            Me.columnLIEFER_ADR_KURZBEZEICHNUNG.MaxLength = 50
            Me.columnLIEFER_ADR_FIRMA.MaxLength = 500
            Me.columnLIEFER_ADR_ANREDE.MaxLength = 70
            Me.columnLIEFER_ADR_VORNAME.MaxLength = 70
            Me.columnLIEFER_ADR_NAME.MaxLength = 70
            Me.columnLIEFER_ADR_STRASSE.MaxLength = 70
            Me.columnLIEFER_ADR_PLZ.MaxLength = 10
            Me.columnLIEFER_ADR_ORT.MaxLength = 70
            Me.columnLIEFER_ADR_TELEFON.MaxLength = 50
            Me.columnLIEFER_ADR_TELEFAX.MaxLength = 50
            Me.columnLIEFER_ADR_MOBIL.MaxLength = 50
            Me.columnLIEFER_ADR_EMAIL.MaxLength = 150
            Me.columnKU_ADR_KURZBEZEICHNUNG.MaxLength = 50
            Me.columnKU_ADR_FIRMA.MaxLength = 500
            Me.columnKU_ADR_ANREDE.MaxLength = 70
            Me.columnKU_ADR_VORNAME.MaxLength = 70
            Me.columnKU_ADR_NAME.MaxLength = 70
            Me.columnKU_ADR_STRASSE.MaxLength = 70
            Me.columnKU_ADR_PLZ.MaxLength = 10
            Me.columnKU_ADR_ORT.MaxLength = 70
            Me.columnKU_ADR_TELEFON.MaxLength = 50
            Me.columnKU_ADR_TELEFAX.MaxLength = 50
            Me.columnKU_ADR_MOBIL.MaxLength = 50
            Me.columnKU_ADR_EMAIL.MaxLength = 150
            Me.columnTRANSP_ADR_KURZBEZEICHNUNG.MaxLength = 50
            Me.columnTRANSP_ADR_FIRMA.MaxLength = 500
            Me.columnTRANSP_ADR_ANREDE.MaxLength = 70
            Me.columnTRANSP_ADR_VORNAME.MaxLength = 70
            Me.columnTRANSP_ADR_NAME.MaxLength = 70
            Me.columnTRANSP_ADR_STRASSE.MaxLength = 70
            Me.columnTRANSP_ADR_PLZ.MaxLength = 10
            Me.columnTRANSP_ADR_ORT.MaxLength = 70
            Me.columnTRANSP_ADR_TELEFON.MaxLength = 50
            Me.columnTRANSP_ADR_TELEFAX.MaxLength = 50
            Me.columnTRANSP_ADR_MOBIL.MaxLength = 50
            Me.columnTRANSP_ADR_EMAIL.MaxLength = 150
            Me.columnANSP_ADR_KURZBEZEICHNUNG.MaxLength = 50
            Me.columnANSP_ADR_FIRMA.MaxLength = 500
            Me.columnANSP_ADR_ANREDE.MaxLength = 70
            Me.columnANSP_ADR_VORNAME.MaxLength = 70
            Me.columnANSP_ADR_NAME.MaxLength = 70
            Me.columnANSP_ADR_STRASSE.MaxLength = 70
            Me.columnANSP_ADR_PLZ.MaxLength = 10
            Me.columnANSP_ADR_ORT.MaxLength = 70
            Me.columnANSP_ADR_TELEFON.MaxLength = 50
            Me.columnANSP_ADR_TELEFAX.MaxLength = 50
            Me.columnANSP_ADR_MOBIL.MaxLength = 50
            Me.columnANSP_ADR_EMAIL.MaxLength = 150
            Me.columnHOLZ_ADR_KURZBEZEICHNUNG.MaxLength = 50
            Me.columnHOLZ_ADR_FIRMA.MaxLength = 500
            Me.columnHOLZ_ADR_ANREDE.MaxLength = 70
            Me.columnHOLZ_ADR_VORNAME.MaxLength = 70
            Me.columnHOLZ_ADR_NAME.MaxLength = 70
            Me.columnHOLZ_ADR_STRASSE.MaxLength = 70
            Me.columnHOLZ_ADR_PLZ.MaxLength = 10
            Me.columnHOLZ_ADR_ORT.MaxLength = 70
            Me.columnHOLZ_ADR_TELEFON.MaxLength = 50
            Me.columnHOLZ_ADR_TELEFAX.MaxLength = 50
            Me.columnHOLZ_ADR_MOBIL.MaxLength = 50
            Me.columnHOLZ_ADR_EMAIL.MaxLength = 150
            Me.columnDRUCK_NUR_UBERSICH.AllowDBNull = false
            Me.columnFREITEXT1.MaxLength = 50
            Me.columnFREITEXT2.MaxLength = 50
            Me.columnFREITEXT3.MaxLength = 50
            Me.columnFREITEXT4.MaxLength = 50
            Me.columnFREITEXT5.MaxLength = 50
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
            Me.columnFREICHECK1.ReadOnly = true
            Me.columnFREICHECK2.ReadOnly = true
            Me.columnFREICHECK3.ReadOnly = true
            Me.columnFREICHECK4.ReadOnly = true
            Me.columnFREICHECK5.ReadOnly = true
        End Sub
        
    End Class
    
End Class
