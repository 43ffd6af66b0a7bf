Option Strict Off
Option Explicit On

Partial Public Class dsAuftrag
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_AUFTRAG_KOPF As Global.System.Data.DataColumn
        
        Private columnORDNUNG As Global.System.Data.DataColumn
        
        Private columnNUMMER As Global.System.Data.DataColumn
        
        Private columnT_WAREN_GR_NUMMER As Global.System.Data.DataColumn
        
        Private columnT_WAREN_GR_LANG As Global.System.Data.DataColumn
        
        Private columnKURZ As Global.System.Data.DataColumn
        
        Private columnLANG As Global.System.Data.DataColumn
        
        Private columnBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG As Global.System.Data.DataColumn
        
        Private columnT_ME_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ME_LANG As Global.System.Data.DataColumn
        
        Private columnPREIS_EINH As Global.System.Data.DataColumn
        
        Private columnMENGE As Global.System.Data.DataColumn
        
        Private columnT_MWST_KURZ As Global.System.Data.DataColumn
        
        Private columnT_MWST_LANG As Global.System.Data.DataColumn
        
        Private columnT_KAT_PREISE_KURZ As Global.System.Data.DataColumn
        
        Private columnT_KAT_PREISE_LANG As Global.System.Data.DataColumn
        
        Private columnRABATT As Global.System.Data.DataColumn
        
        Private columnTYP_AUFTRAG As Global.System.Data.DataColumn
        
        Private columnT_KLR_PROJEKTNUMMER As Global.System.Data.DataColumn
        
        Private columnT_KLR_PROJEKTKURZ As Global.System.Data.DataColumn
        
        Private columnT_KLR_PROJEKTLANG As Global.System.Data.DataColumn
        
        Private columnT_KLR_BETRIEBSNRNUMMER As Global.System.Data.DataColumn
        
        Private columnT_KLR_BETRIEBSNRKURZ As Global.System.Data.DataColumn
        
        Private columnT_KLR_BETRIEBSNRLANG As Global.System.Data.DataColumn
        
        Private columnDATUM_LEISTBRING As Global.System.Data.DataColumn
        
        Private columnFREIDATUM1 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM2 As Global.System.Data.DataColumn
        
        Private columnWARENKATALOG_NUMMER As Global.System.Data.DataColumn
        
        Private columnWARENKATALOG_LANG As Global.System.Data.DataColumn
        
        Private columnGEMARKUNG As Global.System.Data.DataColumn
        
        Private columnGEM_ORT As Global.System.Data.DataColumn
        
        Private columnWO_KURZ As Global.System.Data.DataColumn
        
        Private columnWO_LANG As Global.System.Data.DataColumn
        
        Private columnID_ADR_LIEF As Global.System.Data.DataColumn
        
        Private columnADRLIEFNUMMER As Global.System.Data.DataColumn
        
        Private columnADRLIEFKURZ As Global.System.Data.DataColumn
        
        Private columnT_KONTONR As Global.System.Data.DataColumn
        
        Private columnT_KONTOKURZ As Global.System.Data.DataColumn
        
        Private columnT_KONTOLANG As Global.System.Data.DataColumn
        
        Private columnFREITEXT1 As Global.System.Data.DataColumn
        
        Private columnFREITEXT2 As Global.System.Data.DataColumn
        
        Private columnFREITEXT3 As Global.System.Data.DataColumn
        
        Private columnFREITEXT4 As Global.System.Data.DataColumn
        
        Private columnFREITEXT5 As Global.System.Data.DataColumn
        
        Private columnFREINUM1 As Global.System.Data.DataColumn
        
        Private columnFREINUM2 As Global.System.Data.DataColumn
        
        Private columnFREIBIT1 As Global.System.Data.DataColumn
        
        Private columnFREIBIT2 As Global.System.Data.DataColumn
        
        Private columnFREIBIT3 As Global.System.Data.DataColumn
        
        Private columnFREIBIT4 As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChanging As wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChanged As wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_AUFTRAG_KOPF_WAREN_SELRowDeleting As wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_AUFTRAG_KOPF_WAREN_SELRowDeleted As wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_AUFTRAG_KOPF_WAREN_SELRow(ByVal row As wfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function Addwfp_REP_AUFTRAG_KOPF_WAREN_SELRow(ByVal parentwfp_REP_AUFTRAG_KOPF_SELRowBywfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL As wfp_REP_AUFTRAG_KOPF_SELRow, ByVal ORDNUNG As Decimal, ByVal NUMMER As Decimal, ByVal T_WAREN_GR_NUMMER As String, ByVal T_WAREN_GR_LANG As String, ByVal KURZ As String, ByVal LANG As String, ByVal BEZEICHNUNG As String, ByVal BEMERKUNG As String, ByVal T_ME_KURZ As String, ByVal T_ME_LANG As String, ByVal PREIS_EINH As Decimal, ByVal MENGE As Decimal, ByVal T_MWST_KURZ As String, ByVal T_MWST_LANG As String, ByVal T_KAT_PREISE_KURZ As String, ByVal T_KAT_PREISE_LANG As String, ByVal RABATT As Decimal, ByVal TYP_AUFTRAG As Short, ByVal T_KLR_PROJEKTNUMMER As String, ByVal T_KLR_PROJEKTKURZ As String, ByVal T_KLR_PROJEKTLANG As String, ByVal T_KLR_BETRIEBSNRNUMMER As String, ByVal T_KLR_BETRIEBSNRKURZ As String, ByVal T_KLR_BETRIEBSNRLANG As String, ByVal DATUM_LEISTBRING As Date, ByVal FREIDATUM1 As Date, ByVal FREIDATUM2 As Date, ByVal WARENKATALOG_NUMMER As Decimal, ByVal WARENKATALOG_LANG As String, ByVal GEMARKUNG As String, ByVal GEM_ORT As String, ByVal WO_KURZ As String, ByVal WO_LANG As String, ByVal ID_ADR_LIEF As Integer, ByVal ADRLIEFNUMMER As String, ByVal ADRLIEFKURZ As String, ByVal T_KONTONR As String, ByVal T_KONTOKURZ As String, ByVal T_KONTOLANG As String, ByVal FREITEXT1 As String, ByVal FREITEXT2 As String, ByVal FREITEXT3 As String, ByVal FREITEXT4 As String, ByVal FREITEXT5 As String, ByVal FREINUM1 As Decimal, ByVal FREINUM2 As Decimal, ByVal FREIBIT1 As Boolean, ByVal FREIBIT2 As Boolean, ByVal FREIBIT3 As Boolean, ByVal FREIBIT4 As Boolean) As wfp_REP_AUFTRAG_KOPF_WAREN_SELRow
            Dim rowwfp_REP_AUFTRAG_KOPF_WAREN_SELRow As wfp_REP_AUFTRAG_KOPF_WAREN_SELRow = CType(Me.NewRow,wfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, ORDNUNG, NUMMER, T_WAREN_GR_NUMMER, T_WAREN_GR_LANG, KURZ, LANG, BEZEICHNUNG, BEMERKUNG, T_ME_KURZ, T_ME_LANG, PREIS_EINH, MENGE, T_MWST_KURZ, T_MWST_LANG, T_KAT_PREISE_KURZ, T_KAT_PREISE_LANG, RABATT, TYP_AUFTRAG, T_KLR_PROJEKTNUMMER, T_KLR_PROJEKTKURZ, T_KLR_PROJEKTLANG, T_KLR_BETRIEBSNRNUMMER, T_KLR_BETRIEBSNRKURZ, T_KLR_BETRIEBSNRLANG, DATUM_LEISTBRING, FREIDATUM1, FREIDATUM2, WARENKATALOG_NUMMER, WARENKATALOG_LANG, GEMARKUNG, GEM_ORT, WO_KURZ, WO_LANG, ID_ADR_LIEF, ADRLIEFNUMMER, ADRLIEFKURZ, T_KONTONR, T_KONTOKURZ, T_KONTOLANG, FREITEXT1, FREITEXT2, FREITEXT3, FREITEXT4, FREITEXT5, FREINUM1, FREINUM2, FREIBIT1, FREIBIT2, FREIBIT3, FREIBIT4}
            If (Not (parentwfp_REP_AUFTRAG_KOPF_SELRowBywfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL) Is Nothing) Then
                columnValuesArray(1) = parentwfp_REP_AUFTRAG_KOPF_SELRowBywfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL(0)
            End If
            rowwfp_REP_AUFTRAG_KOPF_WAREN_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
            Return rowwfp_REP_AUFTRAG_KOPF_WAREN_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As wfp_REP_AUFTRAG_KOPF_WAREN_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),wfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable = CType(MyBase.Clone,wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_AUFTRAG_KOPF = MyBase.Columns("ID_AUFTRAG_KOPF")
            Me.columnORDNUNG = MyBase.Columns("ORDNUNG")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnT_WAREN_GR_NUMMER = MyBase.Columns("T_WAREN_GR_NUMMER")
            Me.columnT_WAREN_GR_LANG = MyBase.Columns("T_WAREN_GR_LANG")
            Me.columnKURZ = MyBase.Columns("KURZ")
            Me.columnLANG = MyBase.Columns("LANG")
            Me.columnBEZEICHNUNG = MyBase.Columns("BEZEICHNUNG")
            Me.columnBEMERKUNG = MyBase.Columns("BEMERKUNG")
            Me.columnT_ME_KURZ = MyBase.Columns("T_ME_KURZ")
            Me.columnT_ME_LANG = MyBase.Columns("T_ME_LANG")
            Me.columnPREIS_EINH = MyBase.Columns("PREIS_EINH")
            Me.columnMENGE = MyBase.Columns("MENGE")
            Me.columnT_MWST_KURZ = MyBase.Columns("T_MWST_KURZ")
            Me.columnT_MWST_LANG = MyBase.Columns("T_MWST_LANG")
            Me.columnT_KAT_PREISE_KURZ = MyBase.Columns("T_KAT_PREISE_KURZ")
            Me.columnT_KAT_PREISE_LANG = MyBase.Columns("T_KAT_PREISE_LANG")
            Me.columnRABATT = MyBase.Columns("RABATT")
            Me.columnTYP_AUFTRAG = MyBase.Columns("TYP_AUFTRAG")
            Me.columnT_KLR_PROJEKTNUMMER = MyBase.Columns("T_KLR_PROJEKTNUMMER")
            Me.columnT_KLR_PROJEKTKURZ = MyBase.Columns("T_KLR_PROJEKTKURZ")
            Me.columnT_KLR_PROJEKTLANG = MyBase.Columns("T_KLR_PROJEKTLANG")
            Me.columnT_KLR_BETRIEBSNRNUMMER = MyBase.Columns("T_KLR_BETRIEBSNRNUMMER")
            Me.columnT_KLR_BETRIEBSNRKURZ = MyBase.Columns("T_KLR_BETRIEBSNRKURZ")
            Me.columnT_KLR_BETRIEBSNRLANG = MyBase.Columns("T_KLR_BETRIEBSNRLANG")
            Me.columnDATUM_LEISTBRING = MyBase.Columns("DATUM_LEISTBRING")
            Me.columnFREIDATUM1 = MyBase.Columns("FREIDATUM1")
            Me.columnFREIDATUM2 = MyBase.Columns("FREIDATUM2")
            Me.columnWARENKATALOG_NUMMER = MyBase.Columns("WARENKATALOG_NUMMER")
            Me.columnWARENKATALOG_LANG = MyBase.Columns("WARENKATALOG_LANG")
            Me.columnGEMARKUNG = MyBase.Columns("GEMARKUNG")
            Me.columnGEM_ORT = MyBase.Columns("GEM_ORT")
            Me.columnWO_KURZ = MyBase.Columns("WO_KURZ")
            Me.columnWO_LANG = MyBase.Columns("WO_LANG")
            Me.columnID_ADR_LIEF = MyBase.Columns("ID_ADR_LIEF")
            Me.columnADRLIEFNUMMER = MyBase.Columns("ADRLIEFNUMMER")
            Me.columnADRLIEFKURZ = MyBase.Columns("ADRLIEFKURZ")
            Me.columnT_KONTONR = MyBase.Columns("T_KONTONR")
            Me.columnT_KONTOKURZ = MyBase.Columns("T_KONTOKURZ")
            Me.columnT_KONTOLANG = MyBase.Columns("T_KONTOLANG")
            Me.columnFREITEXT1 = MyBase.Columns("FREITEXT1")
            Me.columnFREITEXT2 = MyBase.Columns("FREITEXT2")
            Me.columnFREITEXT3 = MyBase.Columns("FREITEXT3")
            Me.columnFREITEXT4 = MyBase.Columns("FREITEXT4")
            Me.columnFREITEXT5 = MyBase.Columns("FREITEXT5")
            Me.columnFREINUM1 = MyBase.Columns("FREINUM1")
            Me.columnFREINUM2 = MyBase.Columns("FREINUM2")
            Me.columnFREIBIT1 = MyBase.Columns("FREIBIT1")
            Me.columnFREIBIT2 = MyBase.Columns("FREIBIT2")
            Me.columnFREIBIT3 = MyBase.Columns("FREIBIT3")
            Me.columnFREIBIT4 = MyBase.Columns("FREIBIT4")
        End Sub
        
    End Class
    
End Class
