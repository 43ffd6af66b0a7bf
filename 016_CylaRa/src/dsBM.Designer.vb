Option Strict Off
Option Explicit On

Partial Public Class dsBM
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_BM_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_BM_KOPF_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnID_ACL As Global.System.Data.DataColumn
        
        Private columnDATUM As Global.System.Data.DataColumn
        
        Private columnDATUM_ANDERUNG As Global.System.Data.DataColumn
        
        Private columnDATUM_GESPERRT As Global.System.Data.DataColumn
        
        Private columnDATUM_FREIGABE As Global.System.Data.DataColumn
        
        Private columnDATUM_ABFUHR_VON As Global.System.Data.DataColumn
        
        Private columnDATUM_ABFUHR_BIS As Global.System.Data.DataColumn
        
        Private columnID_ADR_HOLZBEARBEITER As Global.System.Data.DataColumn
        
        Private columnID_ADR_KU As Global.System.Data.DataColumn
        
        Private columnID_ADR_TRANS As Global.System.Data.DataColumn
        
        Private columnID_ADR_ANSPP_LIEFER As Global.System.Data.DataColumn
        
        Private columnID_ADR_ANSPP As Global.System.Data.DataColumn
        
        Private columnID_VERTRAG_KOPF As Global.System.Data.DataColumn
        
        Private columnT_LIEFERART_KURZ As Global.System.Data.DataColumn
        
        Private columnT_LIEFERART_LANG As Global.System.Data.DataColumn
        
        Private columnT_HABART_KURZ As Global.System.Data.DataColumn
        
        Private columnT_HABART_LANG As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG_INTERN As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG_EXTERN As Global.System.Data.DataColumn
        
        Private columnKAUFNUMMER As Global.System.Data.DataColumn
        
        Private columnVERTRAG_NUMMER As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_KURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_FIRMA As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_ANREDE As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_VORNAME As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_NAME As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_STRASSE As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_PLZ As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_ORT As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_TELEFON As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_TELEFAX As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_MOBIL As Global.System.Data.DataColumn
        
        Private columnLIEFER_ADR_EMAIL As Global.System.Data.DataColumn
        
        Private columnKU_ADR_KURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnKU_ADR_FIRMA As Global.System.Data.DataColumn
        
        Private columnKU_ADR_ANREDE As Global.System.Data.DataColumn
        
        Private columnKU_ADR_VORNAME As Global.System.Data.DataColumn
        
        Private columnKU_ADR_NAME As Global.System.Data.DataColumn
        
        Private columnKU_ADR_STRASSE As Global.System.Data.DataColumn
        
        Private columnKU_ADR_PLZ As Global.System.Data.DataColumn
        
        Private columnKU_ADR_ORT As Global.System.Data.DataColumn
        
        Private columnKU_ADR_TELEFON As Global.System.Data.DataColumn
        
        Private columnKU_ADR_TELEFAX As Global.System.Data.DataColumn
        
        Private columnKU_ADR_MOBIL As Global.System.Data.DataColumn
        
        Private columnKU_ADR_EMAIL As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_KURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_FIRMA As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_ANREDE As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_VORNAME As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_NAME As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_STRASSE As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_PLZ As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_ORT As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_TELEFON As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_TELEFAX As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_MOBIL As Global.System.Data.DataColumn
        
        Private columnTRANSP_ADR_EMAIL As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_KURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_FIRMA As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_ANREDE As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_VORNAME As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_NAME As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_STRASSE As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_PLZ As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_ORT As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_TELEFON As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_TELEFAX As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_MOBIL As Global.System.Data.DataColumn
        
        Private columnANSP_ADR_EMAIL As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_KURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_FIRMA As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_ANREDE As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_VORNAME As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_NAME As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_STRASSE As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_PLZ As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_ORT As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_TELEFON As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_TELEFAX As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_MOBIL As Global.System.Data.DataColumn
        
        Private columnHOLZ_ADR_EMAIL As Global.System.Data.DataColumn
        
        Private columnKARTE As Global.System.Data.DataColumn
        
        Private columnDRUCK_NUR_UBERSICH As Global.System.Data.DataColumn
        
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
        
        Private columnT_RELTABLE1_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_LANG As Global.System.Data.DataColumn
        
        Private columnFREICHECK1 As Global.System.Data.DataColumn
        
        Private columnFREICHECK2 As Global.System.Data.DataColumn
        
        Private columnFREICHECK3 As Global.System.Data.DataColumn
        
        Private columnFREICHECK4 As Global.System.Data.DataColumn
        
        Private columnFREICHECK5 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_BM_KOPF_SELRow(ByVal NAME As String, ByVal ID_ACL As Integer, ByVal DATUM As Date, ByVal DATUM_ANDERUNG As Date, ByVal DATUM_GESPERRT As Date, ByVal DATUM_FREIGABE As Date, ByVal DATUM_ABFUHR_VON As Date, ByVal DATUM_ABFUHR_BIS As Date, ByVal ID_ADR_KU As Integer, ByVal ID_ADR_TRANS As Integer, ByVal ID_ADR_ANSPP_LIEFER As Integer, ByVal ID_ADR_ANSPP As Integer, ByVal ID_VERTRAG_KOPF As Integer, ByVal T_LIEFERART_KURZ As String, ByVal T_LIEFERART_LANG As String, ByVal T_HABART_KURZ As String, ByVal T_HABART_LANG As String, ByVal BEMERKUNG_INTERN As String, ByVal BEMERKUNG_EXTERN As String, ByVal KAUFNUMMER As String, ByVal VERTRAG_NUMMER As String, ByVal LIEFER_ADR_KURZBEZEICHNUNG As String, ByVal LIEFER_ADR_FIRMA As String, ByVal LIEFER_ADR_ANREDE As String, ByVal LIEFER_ADR_VORNAME As String, ByVal LIEFER_ADR_NAME As String, ByVal LIEFER_ADR_STRASSE As String, ByVal LIEFER_ADR_PLZ As String, ByVal LIEFER_ADR_ORT As String, ByVal LIEFER_ADR_TELEFON As String, ByVal LIEFER_ADR_TELEFAX As String, ByVal LIEFER_ADR_MOBIL As String, ByVal LIEFER_ADR_EMAIL As String, ByVal KU_ADR_KURZBEZEICHNUNG As String, ByVal KU_ADR_FIRMA As String, ByVal KU_ADR_ANREDE As String, ByVal KU_ADR_VORNAME As String, ByVal KU_ADR_NAME As String, ByVal KU_ADR_STRASSE As String, ByVal KU_ADR_PLZ As String, ByVal KU_ADR_ORT As String, ByVal KU_ADR_TELEFON As String, ByVal KU_ADR_TELEFAX As String, ByVal KU_ADR_MOBIL As String, ByVal KU_ADR_EMAIL As String, ByVal TRANSP_ADR_KURZBEZEICHNUNG As String, ByVal TRANSP_ADR_FIRMA As String, ByVal TRANSP_ADR_ANREDE As String, ByVal TRANSP_ADR_VORNAME As String, ByVal TRANSP_ADR_NAME As String, ByVal TRANSP_ADR_STRASSE As String, ByVal TRANSP_ADR_PLZ As String, ByVal TRANSP_ADR_ORT As String, ByVal TRANSP_ADR_TELEFON As String, ByVal TRANSP_ADR_TELEFAX As String, ByVal TRANSP_ADR_MOBIL As String, ByVal TRANSP_ADR_EMAIL As String, ByVal ANSP_ADR_KURZBEZEICHNUNG As String, ByVal ANSP_ADR_FIRMA As String, ByVal ANSP_ADR_ANREDE As String, ByVal ANSP_ADR_VORNAME As String, ByVal ANSP_ADR_NAME As String, ByVal ANSP_ADR_STRASSE As String, ByVal ANSP_ADR_PLZ As String, ByVal ANSP_ADR_ORT As String, ByVal ANSP_ADR_TELEFON As String, ByVal ANSP_ADR_TELEFAX As String, ByVal ANSP_ADR_MOBIL As String, ByVal ANSP_ADR_EMAIL As String, ByVal HOLZ_ADR_KURZBEZEICHNUNG As String, ByVal HOLZ_ADR_FIRMA As String, ByVal HOLZ_ADR_ANREDE As String, ByVal HOLZ_ADR_VORNAME As String, ByVal HOLZ_ADR_NAME As String, ByVal HOLZ_ADR_STRASSE As String, ByVal HOLZ_ADR_PLZ As String, ByVal HOLZ_ADR_ORT As String, ByVal HOLZ_ADR_TELEFON As String, ByVal HOLZ_ADR_TELEFAX As String, ByVal HOLZ_ADR_MOBIL As String, ByVal HOLZ_ADR_EMAIL As String, ByVal KARTE() As Byte, ByVal DRUCK_NUR_UBERSICH As Boolean, ByVal FREIDATUM1 As Date, ByVal FREIDATUM2 As Date, ByVal FREIDATUM3 As Date, ByVal FREIDATUM4 As Date, ByVal FREIDATUM5 As Date, ByVal FREITEXT1 As String, ByVal FREITEXT2 As String, ByVal FREITEXT3 As String, ByVal FREITEXT4 As String, ByVal FREITEXT5 As String, ByVal FREINUM1 As Decimal, ByVal FREINUM2 As Decimal, ByVal FREINUM3 As Decimal, ByVal FREINUM4 As Decimal, ByVal FREINUM5 As Decimal, ByVal T_RELTABLE1_KURZ As String, ByVal T_RELTABLE1_LANG As String, ByVal T_RELTABLE2_KURZ As String, ByVal T_RELTABLE2_LANG As String, ByVal T_RELTABLE3_KURZ As String, ByVal T_RELTABLE3_LANG As String, ByVal T_RELTABLE4_KURZ As String, ByVal T_RELTABLE4_LANG As String, ByVal T_RELTABLE5_KURZ As String, ByVal T_RELTABLE5_LANG As String, ByVal FREICHECK1 As Boolean, ByVal FREICHECK2 As Boolean, ByVal FREICHECK3 As Boolean, ByVal FREICHECK4 As Boolean, ByVal FREICHECK5 As Boolean) As midetor_REP_BM_KOPF_SELRow
            Dim rowwfp_REP_BM_KOPF_SELRow As midetor_REP_BM_KOPF_SELRow = CType(Me.NewRow,midetor_REP_BM_KOPF_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, NAME, ID_ACL, DATUM, DATUM_ANDERUNG, DATUM_GESPERRT, DATUM_FREIGABE, DATUM_ABFUHR_VON, DATUM_ABFUHR_BIS, Nothing, ID_ADR_KU, ID_ADR_TRANS, ID_ADR_ANSPP_LIEFER, ID_ADR_ANSPP, ID_VERTRAG_KOPF, T_LIEFERART_KURZ, T_LIEFERART_LANG, T_HABART_KURZ, T_HABART_LANG, BEMERKUNG_INTERN, BEMERKUNG_EXTERN, KAUFNUMMER, VERTRAG_NUMMER, LIEFER_ADR_KURZBEZEICHNUNG, LIEFER_ADR_FIRMA, LIEFER_ADR_ANREDE, LIEFER_ADR_VORNAME, LIEFER_ADR_NAME, LIEFER_ADR_STRASSE, LIEFER_ADR_PLZ, LIEFER_ADR_ORT, LIEFER_ADR_TELEFON, LIEFER_ADR_TELEFAX, LIEFER_ADR_MOBIL, LIEFER_ADR_EMAIL, KU_ADR_KURZBEZEICHNUNG, KU_ADR_FIRMA, KU_ADR_ANREDE, KU_ADR_VORNAME, KU_ADR_NAME, KU_ADR_STRASSE, KU_ADR_PLZ, KU_ADR_ORT, KU_ADR_TELEFON, KU_ADR_TELEFAX, KU_ADR_MOBIL, KU_ADR_EMAIL, TRANSP_ADR_KURZBEZEICHNUNG, TRANSP_ADR_FIRMA, TRANSP_ADR_ANREDE, TRANSP_ADR_VORNAME, TRANSP_ADR_NAME, TRANSP_ADR_STRASSE, TRANSP_ADR_PLZ, TRANSP_ADR_ORT, TRANSP_ADR_TELEFON, TRANSP_ADR_TELEFAX, TRANSP_ADR_MOBIL, TRANSP_ADR_EMAIL, ANSP_ADR_KURZBEZEICHNUNG, ANSP_ADR_FIRMA, ANSP_ADR_ANREDE, ANSP_ADR_VORNAME, ANSP_ADR_NAME, ANSP_ADR_STRASSE, ANSP_ADR_PLZ, ANSP_ADR_ORT, ANSP_ADR_TELEFON, ANSP_ADR_TELEFAX, ANSP_ADR_MOBIL, ANSP_ADR_EMAIL, HOLZ_ADR_KURZBEZEICHNUNG, HOLZ_ADR_FIRMA, HOLZ_ADR_ANREDE, HOLZ_ADR_VORNAME, HOLZ_ADR_NAME, HOLZ_ADR_STRASSE, HOLZ_ADR_PLZ, HOLZ_ADR_ORT, HOLZ_ADR_TELEFON, HOLZ_ADR_TELEFAX, HOLZ_ADR_MOBIL, HOLZ_ADR_EMAIL, KARTE, DRUCK_NUR_UBERSICH, FREIDATUM1, FREIDATUM2, FREIDATUM3, FREIDATUM4, FREIDATUM5, FREITEXT1, FREITEXT2, FREITEXT3, FREITEXT4, FREITEXT5, FREINUM1, FREINUM2, FREINUM3, FREINUM4, FREINUM5, T_RELTABLE1_KURZ, T_RELTABLE1_LANG, T_RELTABLE2_KURZ, T_RELTABLE2_LANG, T_RELTABLE3_KURZ, T_RELTABLE3_LANG, T_RELTABLE4_KURZ, T_RELTABLE4_LANG, T_RELTABLE5_KURZ, T_RELTABLE5_LANG, FREICHECK1, FREICHECK2, FREICHECK3, FREICHECK4, FREICHECK5}
            rowwfp_REP_BM_KOPF_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_BM_KOPF_SELRow)
            Return rowwfp_REP_BM_KOPF_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As midetor_REP_BM_KOPF_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),midetor_REP_BM_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As midetor_REP_BM_KOPF_SELDataTable = CType(MyBase.Clone,midetor_REP_BM_KOPF_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New midetor_REP_BM_KOPF_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnNAME = MyBase.Columns("NAME")
            Me.columnID_ACL = MyBase.Columns("ID_ACL")
            Me.columnDATUM = MyBase.Columns("DATUM")
            Me.columnDATUM_ANDERUNG = MyBase.Columns("DATUM_ANDERUNG")
            Me.columnDATUM_GESPERRT = MyBase.Columns("DATUM_GESPERRT")
            Me.columnDATUM_FREIGABE = MyBase.Columns("DATUM_FREIGABE")
            Me.columnDATUM_ABFUHR_VON = MyBase.Columns("DATUM_ABFUHR_VON")
            Me.columnDATUM_ABFUHR_BIS = MyBase.Columns("DATUM_ABFUHR_BIS")
            Me.columnID_ADR_HOLZBEARBEITER = MyBase.Columns("ID_ADR_HOLZBEARBEITER")
            Me.columnID_ADR_KU = MyBase.Columns("ID_ADR_KU")
            Me.columnID_ADR_TRANS = MyBase.Columns("ID_ADR_TRANS")
            Me.columnID_ADR_ANSPP_LIEFER = MyBase.Columns("ID_ADR_ANSPP_LIEFER")
            Me.columnID_ADR_ANSPP = MyBase.Columns("ID_ADR_ANSPP")
            Me.columnID_VERTRAG_KOPF = MyBase.Columns("ID_VERTRAG_KOPF")
            Me.columnT_LIEFERART_KURZ = MyBase.Columns("T_LIEFERART_KURZ")
            Me.columnT_LIEFERART_LANG = MyBase.Columns("T_LIEFERART_LANG")
            Me.columnT_HABART_KURZ = MyBase.Columns("T_HABART_KURZ")
            Me.columnT_HABART_LANG = MyBase.Columns("T_HABART_LANG")
            Me.columnBEMERKUNG_INTERN = MyBase.Columns("BEMERKUNG_INTERN")
            Me.columnBEMERKUNG_EXTERN = MyBase.Columns("BEMERKUNG_EXTERN")
            Me.columnKAUFNUMMER = MyBase.Columns("KAUFNUMMER")
            Me.columnVERTRAG_NUMMER = MyBase.Columns("VERTRAG_NUMMER")
            Me.columnLIEFER_ADR_KURZBEZEICHNUNG = MyBase.Columns("LIEFER_ADR_KURZBEZEICHNUNG")
            Me.columnLIEFER_ADR_FIRMA = MyBase.Columns("LIEFER_ADR_FIRMA")
            Me.columnLIEFER_ADR_ANREDE = MyBase.Columns("LIEFER_ADR_ANREDE")
            Me.columnLIEFER_ADR_VORNAME = MyBase.Columns("LIEFER_ADR_VORNAME")
            Me.columnLIEFER_ADR_NAME = MyBase.Columns("LIEFER_ADR_NAME")
            Me.columnLIEFER_ADR_STRASSE = MyBase.Columns("LIEFER_ADR_STRASSE")
            Me.columnLIEFER_ADR_PLZ = MyBase.Columns("LIEFER_ADR_PLZ")
            Me.columnLIEFER_ADR_ORT = MyBase.Columns("LIEFER_ADR_ORT")
            Me.columnLIEFER_ADR_TELEFON = MyBase.Columns("LIEFER_ADR_TELEFON")
            Me.columnLIEFER_ADR_TELEFAX = MyBase.Columns("LIEFER_ADR_TELEFAX")
            Me.columnLIEFER_ADR_MOBIL = MyBase.Columns("LIEFER_ADR_MOBIL")
            Me.columnLIEFER_ADR_EMAIL = MyBase.Columns("LIEFER_ADR_EMAIL")
            Me.columnKU_ADR_KURZBEZEICHNUNG = MyBase.Columns("KU_ADR_KURZBEZEICHNUNG")
            Me.columnKU_ADR_FIRMA = MyBase.Columns("KU_ADR_FIRMA")
            Me.columnKU_ADR_ANREDE = MyBase.Columns("KU_ADR_ANREDE")
            Me.columnKU_ADR_VORNAME = MyBase.Columns("KU_ADR_VORNAME")
            Me.columnKU_ADR_NAME = MyBase.Columns("KU_ADR_NAME")
            Me.columnKU_ADR_STRASSE = MyBase.Columns("KU_ADR_STRASSE")
            Me.columnKU_ADR_PLZ = MyBase.Columns("KU_ADR_PLZ")
            Me.columnKU_ADR_ORT = MyBase.Columns("KU_ADR_ORT")
            Me.columnKU_ADR_TELEFON = MyBase.Columns("KU_ADR_TELEFON")
            Me.columnKU_ADR_TELEFAX = MyBase.Columns("KU_ADR_TELEFAX")
            Me.columnKU_ADR_MOBIL = MyBase.Columns("KU_ADR_MOBIL")
            Me.columnKU_ADR_EMAIL = MyBase.Columns("KU_ADR_EMAIL")
            Me.columnTRANSP_ADR_KURZBEZEICHNUNG = MyBase.Columns("TRANSP_ADR_KURZBEZEICHNUNG")
            Me.columnTRANSP_ADR_FIRMA = MyBase.Columns("TRANSP_ADR_FIRMA")
            Me.columnTRANSP_ADR_ANREDE = MyBase.Columns("TRANSP_ADR_ANREDE")
            Me.columnTRANSP_ADR_VORNAME = MyBase.Columns("TRANSP_ADR_VORNAME")
            Me.columnTRANSP_ADR_NAME = MyBase.Columns("TRANSP_ADR_NAME")
            Me.columnTRANSP_ADR_STRASSE = MyBase.Columns("TRANSP_ADR_STRASSE")
            Me.columnTRANSP_ADR_PLZ = MyBase.Columns("TRANSP_ADR_PLZ")
            Me.columnTRANSP_ADR_ORT = MyBase.Columns("TRANSP_ADR_ORT")
            Me.columnTRANSP_ADR_TELEFON = MyBase.Columns("TRANSP_ADR_TELEFON")
            Me.columnTRANSP_ADR_TELEFAX = MyBase.Columns("TRANSP_ADR_TELEFAX")
            Me.columnTRANSP_ADR_MOBIL = MyBase.Columns("TRANSP_ADR_MOBIL")
            Me.columnTRANSP_ADR_EMAIL = MyBase.Columns("TRANSP_ADR_EMAIL")
            Me.columnANSP_ADR_KURZBEZEICHNUNG = MyBase.Columns("ANSP_ADR_KURZBEZEICHNUNG")
            Me.columnANSP_ADR_FIRMA = MyBase.Columns("ANSP_ADR_FIRMA")
            Me.columnANSP_ADR_ANREDE = MyBase.Columns("ANSP_ADR_ANREDE")
            Me.columnANSP_ADR_VORNAME = MyBase.Columns("ANSP_ADR_VORNAME")
            Me.columnANSP_ADR_NAME = MyBase.Columns("ANSP_ADR_NAME")
            Me.columnANSP_ADR_STRASSE = MyBase.Columns("ANSP_ADR_STRASSE")
            Me.columnANSP_ADR_PLZ = MyBase.Columns("ANSP_ADR_PLZ")
            Me.columnANSP_ADR_ORT = MyBase.Columns("ANSP_ADR_ORT")
            Me.columnANSP_ADR_TELEFON = MyBase.Columns("ANSP_ADR_TELEFON")
            Me.columnANSP_ADR_TELEFAX = MyBase.Columns("ANSP_ADR_TELEFAX")
            Me.columnANSP_ADR_MOBIL = MyBase.Columns("ANSP_ADR_MOBIL")
            Me.columnANSP_ADR_EMAIL = MyBase.Columns("ANSP_ADR_EMAIL")
            Me.columnHOLZ_ADR_KURZBEZEICHNUNG = MyBase.Columns("HOLZ_ADR_KURZBEZEICHNUNG")
            Me.columnHOLZ_ADR_FIRMA = MyBase.Columns("HOLZ_ADR_FIRMA")
            Me.columnHOLZ_ADR_ANREDE = MyBase.Columns("HOLZ_ADR_ANREDE")
            Me.columnHOLZ_ADR_VORNAME = MyBase.Columns("HOLZ_ADR_VORNAME")
            Me.columnHOLZ_ADR_NAME = MyBase.Columns("HOLZ_ADR_NAME")
            Me.columnHOLZ_ADR_STRASSE = MyBase.Columns("HOLZ_ADR_STRASSE")
            Me.columnHOLZ_ADR_PLZ = MyBase.Columns("HOLZ_ADR_PLZ")
            Me.columnHOLZ_ADR_ORT = MyBase.Columns("HOLZ_ADR_ORT")
            Me.columnHOLZ_ADR_TELEFON = MyBase.Columns("HOLZ_ADR_TELEFON")
            Me.columnHOLZ_ADR_TELEFAX = MyBase.Columns("HOLZ_ADR_TELEFAX")
            Me.columnHOLZ_ADR_MOBIL = MyBase.Columns("HOLZ_ADR_MOBIL")
            Me.columnHOLZ_ADR_EMAIL = MyBase.Columns("HOLZ_ADR_EMAIL")
            Me.columnKARTE = MyBase.Columns("KARTE")
            Me.columnDRUCK_NUR_UBERSICH = MyBase.Columns("DRUCK_NUR_UBERSICH")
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
            Me.columnT_RELTABLE1_KURZ = MyBase.Columns("T_RELTABLE1_KURZ")
            Me.columnT_RELTABLE1_LANG = MyBase.Columns("T_RELTABLE1_LANG")
            Me.columnT_RELTABLE2_KURZ = MyBase.Columns("T_RELTABLE2_KURZ")
            Me.columnT_RELTABLE2_LANG = MyBase.Columns("T_RELTABLE2_LANG")
            Me.columnT_RELTABLE3_KURZ = MyBase.Columns("T_RELTABLE3_KURZ")
            Me.columnT_RELTABLE3_LANG = MyBase.Columns("T_RELTABLE3_LANG")
            Me.columnT_RELTABLE4_KURZ = MyBase.Columns("T_RELTABLE4_KURZ")
            Me.columnT_RELTABLE4_LANG = MyBase.Columns("T_RELTABLE4_LANG")
            Me.columnT_RELTABLE5_KURZ = MyBase.Columns("T_RELTABLE5_KURZ")
            Me.columnT_RELTABLE5_LANG = MyBase.Columns("T_RELTABLE5_LANG")
            Me.columnFREICHECK1 = MyBase.Columns("FREICHECK1")
            Me.columnFREICHECK2 = MyBase.Columns("FREICHECK2")
            Me.columnFREICHECK3 = MyBase.Columns("FREICHECK3")
            Me.columnFREICHECK4 = MyBase.Columns("FREICHECK4")
            Me.columnFREICHECK5 = MyBase.Columns("FREICHECK5")
        End Sub
        
    End Class
    
End Class
