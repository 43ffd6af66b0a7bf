Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class wfp_REP_VERTRAG_WAREN_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_VERTRAG_WAREN_SELRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_VERTRAG_WAREN_SELRowChanged As wfp_REP_VERTRAG_WAREN_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_VERTRAG_WAREN_SELRowDeleting As wfp_REP_VERTRAG_WAREN_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_VERTRAG_WAREN_SELRowDeleted As wfp_REP_VERTRAG_WAREN_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_VERTRAG_WAREN_SELRow(ByVal row As wfp_REP_VERTRAG_WAREN_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_VERTRAG_WAREN_SELRow( _
                    ByVal parentwfp_REP_VERTRAG_KOPF_SELRowBywfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL As wfp_REP_VERTRAG_KOPF_SELRow,  _
                    ByVal ORDNUNG As Decimal,  _
                    ByVal NUMMER As Decimal,  _
                    ByVal T_WAREN_GR_NUMMER As String,  _
                    ByVal T_WAREN_GR_LANG As String,  _
                    ByVal KURZ As String,  _
                    ByVal LANG As String,  _
                    ByVal BEZEICHNUNG As String,  _
                    ByVal BEMERKUNG As String,  _
                    ByVal T_ME_KURZ As String,  _
                    ByVal T_ME_LANG As String,  _
                    ByVal PREIS_EINH As Decimal,  _
                    ByVal MENGE As Decimal,  _
                    ByVal T_MWST_KURZ As String,  _
                    ByVal T_MWST_LANG As String,  _
                    ByVal T_KAT_PREISE_KURZ As String,  _
                    ByVal T_KAT_PREISE_LANG As String,  _
                    ByVal RABATT As Decimal,  _
                    ByVal TYP_AUFTRAG As Short,  _
                    ByVal T_KLR_PROJEKTNUMMER As String,  _
                    ByVal T_KLR_PROJEKTKURZ As String,  _
                    ByVal T_KLR_PROJEKTLANG As String,  _
                    ByVal T_KLR_BETRIEBSNRNUMMER As String,  _
                    ByVal T_KLR_BETRIEBSNRKURZ As String,  _
                    ByVal T_KLR_BETRIEBSNRLANG As String,  _
                    ByVal DATUM_LEISTBRING As Date,  _
                    ByVal FREIDATUM1 As Date,  _
                    ByVal FREIDATUM2 As Date,  _
                    ByVal WARENKATALOG_NUMMER As Decimal,  _
                    ByVal WARENKATALOG_LANG As String,  _
                    ByVal GEMARKUNG As String,  _
                    ByVal GEM_ORT As String,  _
                    ByVal WO_KURZ As String,  _
                    ByVal WO_LANG As String,  _
                    ByVal ID_ADR_LIEF As Integer,  _
                    ByVal ADRLIEFNUMMER As String,  _
                    ByVal ADRLIEFKURZ As String,  _
                    ByVal FREITEXT1 As String,  _
                    ByVal FREITEXT2 As String,  _
                    ByVal FREITEXT3 As String,  _
                    ByVal FREITEXT4 As String,  _
                    ByVal FREITEXT5 As String,  _
                    ByVal FREINUM1 As Decimal,  _
                    ByVal FREINUM2 As Decimal,  _
                    ByVal FREIBIT1 As Boolean,  _
                    ByVal FREIBIT2 As Boolean,  _
                    ByVal FREIBIT3 As Boolean,  _
                    ByVal FREIBIT4 As Boolean) As wfp_REP_VERTRAG_WAREN_SELRow
            Dim rowwfp_REP_VERTRAG_WAREN_SELRow As wfp_REP_VERTRAG_WAREN_SELRow = CType(Me.NewRow,wfp_REP_VERTRAG_WAREN_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, ORDNUNG, NUMMER, T_WAREN_GR_NUMMER, T_WAREN_GR_LANG, KURZ, LANG, BEZEICHNUNG, BEMERKUNG, T_ME_KURZ, T_ME_LANG, PREIS_EINH, MENGE, T_MWST_KURZ, T_MWST_LANG, T_KAT_PREISE_KURZ, T_KAT_PREISE_LANG, RABATT, TYP_AUFTRAG, T_KLR_PROJEKTNUMMER, T_KLR_PROJEKTKURZ, T_KLR_PROJEKTLANG, T_KLR_BETRIEBSNRNUMMER, T_KLR_BETRIEBSNRKURZ, T_KLR_BETRIEBSNRLANG, DATUM_LEISTBRING, FREIDATUM1, FREIDATUM2, WARENKATALOG_NUMMER, WARENKATALOG_LANG, GEMARKUNG, GEM_ORT, WO_KURZ, WO_LANG, ID_ADR_LIEF, ADRLIEFNUMMER, ADRLIEFKURZ, FREITEXT1, FREITEXT2, FREITEXT3, FREITEXT4, FREITEXT5, FREINUM1, FREINUM2, FREIBIT1, FREIBIT2, FREIBIT3, FREIBIT4}
            If (Not (parentwfp_REP_VERTRAG_KOPF_SELRowBywfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL) Is Nothing) Then
                columnValuesArray(1) = parentwfp_REP_VERTRAG_KOPF_SELRowBywfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL(0)
            End If
            rowwfp_REP_VERTRAG_WAREN_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_VERTRAG_WAREN_SELRow)
            Return rowwfp_REP_VERTRAG_WAREN_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_VERTRAG_WAREN_SELDataTable = CType(MyBase.Clone,wfp_REP_VERTRAG_WAREN_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_VERTRAG_WAREN_SELDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_VERTRAG_KOPF = MyBase.Columns("ID_VERTRAG_KOPF")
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_VERTRAG_KOPF = New Global.System.Data.DataColumn("ID_VERTRAG_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_VERTRAG_KOPF)
            Me.columnORDNUNG = New Global.System.Data.DataColumn("ORDNUNG", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORDNUNG)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnT_WAREN_GR_NUMMER = New Global.System.Data.DataColumn("T_WAREN_GR_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_WAREN_GR_NUMMER)
            Me.columnT_WAREN_GR_LANG = New Global.System.Data.DataColumn("T_WAREN_GR_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_WAREN_GR_LANG)
            Me.columnKURZ = New Global.System.Data.DataColumn("KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ)
            Me.columnLANG = New Global.System.Data.DataColumn("LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLANG)
            Me.columnBEZEICHNUNG = New Global.System.Data.DataColumn("BEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEZEICHNUNG)
            Me.columnBEMERKUNG = New Global.System.Data.DataColumn("BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG)
            Me.columnT_ME_KURZ = New Global.System.Data.DataColumn("T_ME_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_KURZ)
            Me.columnT_ME_LANG = New Global.System.Data.DataColumn("T_ME_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_LANG)
            Me.columnPREIS_EINH = New Global.System.Data.DataColumn("PREIS_EINH", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREIS_EINH)
            Me.columnMENGE = New Global.System.Data.DataColumn("MENGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE)
            Me.columnT_MWST_KURZ = New Global.System.Data.DataColumn("T_MWST_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MWST_KURZ)
            Me.columnT_MWST_LANG = New Global.System.Data.DataColumn("T_MWST_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MWST_LANG)
            Me.columnT_KAT_PREISE_KURZ = New Global.System.Data.DataColumn("T_KAT_PREISE_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KAT_PREISE_KURZ)
            Me.columnT_KAT_PREISE_LANG = New Global.System.Data.DataColumn("T_KAT_PREISE_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KAT_PREISE_LANG)
            Me.columnRABATT = New Global.System.Data.DataColumn("RABATT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRABATT)
            Me.columnTYP_AUFTRAG = New Global.System.Data.DataColumn("TYP_AUFTRAG", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYP_AUFTRAG)
            Me.columnT_KLR_PROJEKTNUMMER = New Global.System.Data.DataColumn("T_KLR_PROJEKTNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KLR_PROJEKTNUMMER)
            Me.columnT_KLR_PROJEKTKURZ = New Global.System.Data.DataColumn("T_KLR_PROJEKTKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KLR_PROJEKTKURZ)
            Me.columnT_KLR_PROJEKTLANG = New Global.System.Data.DataColumn("T_KLR_PROJEKTLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KLR_PROJEKTLANG)
            Me.columnT_KLR_BETRIEBSNRNUMMER = New Global.System.Data.DataColumn("T_KLR_BETRIEBSNRNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KLR_BETRIEBSNRNUMMER)
            Me.columnT_KLR_BETRIEBSNRKURZ = New Global.System.Data.DataColumn("T_KLR_BETRIEBSNRKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KLR_BETRIEBSNRKURZ)
            Me.columnT_KLR_BETRIEBSNRLANG = New Global.System.Data.DataColumn("T_KLR_BETRIEBSNRLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KLR_BETRIEBSNRLANG)
            Me.columnDATUM_LEISTBRING = New Global.System.Data.DataColumn("DATUM_LEISTBRING", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_LEISTBRING)
            Me.columnFREIDATUM1 = New Global.System.Data.DataColumn("FREIDATUM1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM1)
            Me.columnFREIDATUM2 = New Global.System.Data.DataColumn("FREIDATUM2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIDATUM2)
            Me.columnWARENKATALOG_NUMMER = New Global.System.Data.DataColumn("WARENKATALOG_NUMMER", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWARENKATALOG_NUMMER)
            Me.columnWARENKATALOG_LANG = New Global.System.Data.DataColumn("WARENKATALOG_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWARENKATALOG_LANG)
            Me.columnGEMARKUNG = New Global.System.Data.DataColumn("GEMARKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGEMARKUNG)
            Me.columnGEM_ORT = New Global.System.Data.DataColumn("GEM_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGEM_ORT)
            Me.columnWO_KURZ = New Global.System.Data.DataColumn("WO_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWO_KURZ)
            Me.columnWO_LANG = New Global.System.Data.DataColumn("WO_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWO_LANG)
            Me.columnID_ADR_LIEF = New Global.System.Data.DataColumn("ID_ADR_LIEF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_LIEF)
            Me.columnADRLIEFNUMMER = New Global.System.Data.DataColumn("ADRLIEFNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRLIEFNUMMER)
            Me.columnADRLIEFKURZ = New Global.System.Data.DataColumn("ADRLIEFKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRLIEFKURZ)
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
            Me.columnFREIBIT1 = New Global.System.Data.DataColumn("FREIBIT1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT1)
            Me.columnFREIBIT2 = New Global.System.Data.DataColumn("FREIBIT2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT2)
            Me.columnFREIBIT3 = New Global.System.Data.DataColumn("FREIBIT3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT3)
            Me.columnFREIBIT4 = New Global.System.Data.DataColumn("FREIBIT4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREIBIT4)
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnT_WAREN_GR_NUMMER.MaxLength = 6
            Me.columnT_WAREN_GR_LANG.MaxLength = 50
            Me.columnKURZ.MaxLength = 6
            Me.columnLANG.MaxLength = 60
            Me.columnBEZEICHNUNG.MaxLength = 60
            Me.columnBEMERKUNG.MaxLength = 200
            Me.columnT_ME_KURZ.MaxLength = 10
            Me.columnT_ME_LANG.MaxLength = 40
            Me.columnT_MWST_KURZ.MaxLength = 10
            Me.columnT_MWST_LANG.MaxLength = 40
            Me.columnT_KAT_PREISE_KURZ.MaxLength = 10
            Me.columnT_KAT_PREISE_LANG.MaxLength = 40
            Me.columnTYP_AUFTRAG.AllowDBNull = false
            Me.columnT_KLR_PROJEKTNUMMER.MaxLength = 12
            Me.columnT_KLR_PROJEKTKURZ.MaxLength = 25
            Me.columnT_KLR_PROJEKTLANG.MaxLength = 75
            Me.columnT_KLR_BETRIEBSNRNUMMER.MaxLength = 12
            Me.columnT_KLR_BETRIEBSNRKURZ.MaxLength = 25
            Me.columnT_KLR_BETRIEBSNRLANG.MaxLength = 75
            Me.columnWARENKATALOG_LANG.MaxLength = 60
            Me.columnGEMARKUNG.MaxLength = 50
            Me.columnGEM_ORT.MaxLength = 50
            Me.columnWO_KURZ.ReadOnly = true
            Me.columnWO_KURZ.MaxLength = 155
            Me.columnWO_LANG.ReadOnly = true
            Me.columnWO_LANG.MaxLength = 77
            Me.columnADRLIEFNUMMER.MaxLength = 12
            Me.columnADRLIEFKURZ.MaxLength = 50
            Me.columnFREITEXT1.MaxLength = 50
            Me.columnFREITEXT2.MaxLength = 50
            Me.columnFREITEXT3.MaxLength = 50
            Me.columnFREITEXT4.MaxLength = 50
            Me.columnFREITEXT5.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_VERTRAG_WAREN_SELRow() As wfp_REP_VERTRAG_WAREN_SELRow
            Return CType(Me.NewRow,wfp_REP_VERTRAG_WAREN_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_VERTRAG_WAREN_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_VERTRAG_WAREN_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_VERTRAG_WAREN_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_VERTRAG_WAREN_SELRowChanged(Me, New wfp_REP_VERTRAG_WAREN_SELRowChangeEvent(CType(e.Row,wfp_REP_VERTRAG_WAREN_SELRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
