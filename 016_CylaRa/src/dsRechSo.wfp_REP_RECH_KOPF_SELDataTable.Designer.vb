Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_RECH_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_RECH_KOPF_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnNUMMER As Global.System.Data.DataColumn
        
        Private columnBERICHTART As Global.System.Data.DataColumn
        
        Private columnT_RECHNUNGSART_ID As Global.System.Data.DataColumn
        
        Private columnRECHNUNGSART_NUMMER As Global.System.Data.DataColumn
        
        Private columnLANG As Global.System.Data.DataColumn
        
        Private columnDATUM_RECH As Global.System.Data.DataColumn
        
        Private columnDATUM_NETTO As Global.System.Data.DataColumn
        
        Private columnDATUM_LIEFER As Global.System.Data.DataColumn
        
        Private columnDATUM_LEISTBRING As Global.System.Data.DataColumn
        
        Private columnDATUM_STORNO As Global.System.Data.DataColumn
        
        Private columnSTORNO_INFO As Global.System.Data.DataColumn
        
        Private columnFREIDATUM1 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM2 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM3 As Global.System.Data.DataColumn
        
        Private columnFREITEXT1 As Global.System.Data.DataColumn
        
        Private columnFREITEXT2 As Global.System.Data.DataColumn
        
        Private columnFREITEXT3 As Global.System.Data.DataColumn
        
        Private columnFREINUM1 As Global.System.Data.DataColumn
        
        Private columnFREINUM2 As Global.System.Data.DataColumn
        
        Private columnFREINUM3 As Global.System.Data.DataColumn
        
        Private columnFREICHECK1 As Global.System.Data.DataColumn
        
        Private columnFREICHECK2 As Global.System.Data.DataColumn
        
        Private columnFREICHECK3 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_ID As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_ID As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_ID As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_LANG As Global.System.Data.DataColumn
        
        Private columnFREMB_BELEG_NR As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG_EXTERN As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG_INTERN As Global.System.Data.DataColumn
        
        Private columnID_ADR_KU As Global.System.Data.DataColumn
        
        Private columnRE_NUMMER As Global.System.Data.DataColumn
        
        Private columnDATUM_SKONTO1 As Global.System.Data.DataColumn
        
        Private columnSKONTO1 As Global.System.Data.DataColumn
        
        Private columnSKONTOTAGE1 As Global.System.Data.DataColumn
        
        Private columnDATUM_SKONTO2 As Global.System.Data.DataColumn
        
        Private columnSKONTO2 As Global.System.Data.DataColumn
        
        Private columnSKONTOTAGE2 As Global.System.Data.DataColumn
        
        Private columnNETTOPREIS As Global.System.Data.DataColumn
        
        Private columnNETTOPREIS_ABSCHLAG As Global.System.Data.DataColumn
        
        Private columnBRUTTOPREIS As Global.System.Data.DataColumn
        
        Private columnSKONTO_GRUND As Global.System.Data.DataColumn
        
        Private columnSKONTO1_PREIS As Global.System.Data.DataColumn
        
        Private columnBRUTTOPREIS_SKONTO1 As Global.System.Data.DataColumn
        
        Private columnSKONTO2_PREIS As Global.System.Data.DataColumn
        
        Private columnBRUTTOPREIS_SKONTO2 As Global.System.Data.DataColumn
        
        Private columnNETTOTAGE As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_LANG As Global.System.Data.DataColumn
        
        Private columnGERUNDET_BRUTTOPREIS As Global.System.Data.DataColumn
        
        Private columnGERUNDET_SKONTO_GRUND As Global.System.Data.DataColumn
        
        Private columnGERUNDET_SKONTO1_PREIS As Global.System.Data.DataColumn
        
        Private columnGERUNDET_BRUTTOPREIS_SKONTO1 As Global.System.Data.DataColumn
        
        Private columnGERUNDET_SKONTO2_PREIS As Global.System.Data.DataColumn
        
        Private columnGERUNDET_BRUTTOPREIS_SKONTO2 As Global.System.Data.DataColumn
        
        Private columnIST_NETTO As Global.System.Data.DataColumn
        
        Private columnMWST_TEXT As Global.System.Data.DataColumn
        
        Private columnT_WAEHRUNG_KURZ As Global.System.Data.DataColumn
        
        Private columnT_WAEHRUNG_LANG As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SKONTO2_PREISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSKONTO2_PREIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BRUTTOPREIS_SKONTO2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnBRUTTOPREIS_SKONTO2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NETTOTAGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNETTOTAGE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_ZAHLART_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ZAHLART_KURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_ZAHLART_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ZAHLART_LANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GERUNDET_BRUTTOPREISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGERUNDET_BRUTTOPREIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GERUNDET_SKONTO_GRUNDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGERUNDET_SKONTO_GRUND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GERUNDET_SKONTO1_PREISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGERUNDET_SKONTO1_PREIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GERUNDET_BRUTTOPREIS_SKONTO1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnGERUNDET_BRUTTOPREIS_SKONTO1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GERUNDET_SKONTO2_PREISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGERUNDET_SKONTO2_PREIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GERUNDET_BRUTTOPREIS_SKONTO2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnGERUNDET_BRUTTOPREIS_SKONTO2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IST_NETTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIST_NETTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MWST_TEXTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMWST_TEXT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_WAEHRUNG_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_WAEHRUNG_KURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_WAEHRUNG_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_WAEHRUNG_LANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As wfp_REP_RECH_KOPF_SELRow
            Get
                Return CType(Me.Rows(index),wfp_REP_RECH_KOPF_SELRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_RECH_KOPF_SELRowChanging As wfp_REP_RECH_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_RECH_KOPF_SELRowChanged As wfp_REP_RECH_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_RECH_KOPF_SELRowDeleting As wfp_REP_RECH_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_RECH_KOPF_SELRowDeleted As wfp_REP_RECH_KOPF_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_RECH_KOPF_SELRow(ByVal row As wfp_REP_RECH_KOPF_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addwfp_REP_RECH_KOPF_SELRow( _
                    ByVal NUMMER As String,  _
                    ByVal BERICHTART As String,  _
                    ByVal T_RECHNUNGSART_ID As Integer,  _
                    ByVal RECHNUNGSART_NUMMER As String,  _
                    ByVal LANG As String,  _
                    ByVal DATUM_RECH As Date,  _
                    ByVal DATUM_NETTO As Date,  _
                    ByVal DATUM_LIEFER As Date,  _
                    ByVal DATUM_LEISTBRING As Date,  _
                    ByVal DATUM_STORNO As Date,  _
                    ByVal STORNO_INFO As String,  _
                    ByVal FREIDATUM1 As Date,  _
                    ByVal FREIDATUM2 As Date,  _
                    ByVal FREIDATUM3 As Date,  _
                    ByVal FREITEXT1 As String,  _
                    ByVal FREITEXT2 As String,  _
                    ByVal FREITEXT3 As String,  _
                    ByVal FREINUM1 As Decimal,  _
                    ByVal FREINUM2 As Decimal,  _
                    ByVal FREINUM3 As Decimal,  _
                    ByVal FREICHECK1 As Boolean,  _
                    ByVal FREICHECK2 As Boolean,  _
                    ByVal FREICHECK3 As Boolean,  _
                    ByVal T_RELTABLE1_ID As Integer,  _
                    ByVal T_RELTABLE1_KURZ As String,  _
                    ByVal T_RELTABLE1_LANG As String,  _
                    ByVal T_RELTABLE2_ID As Integer,  _
                    ByVal T_RELTABLE2_KURZ As String,  _
                    ByVal T_RELTABLE2_LANG As String,  _
                    ByVal T_RELTABLE3_ID As Integer,  _
                    ByVal T_RELTABLE3_KURZ As String,  _
                    ByVal T_RELTABLE3_LANG As String,  _
                    ByVal FREMB_BELEG_NR As String,  _
                    ByVal BEMERKUNG_EXTERN As String,  _
                    ByVal BEMERKUNG_INTERN As String,  _
                    ByVal ID_ADR_KU As Integer,  _
                    ByVal RE_NUMMER As String,  _
                    ByVal DATUM_SKONTO1 As Date,  _
                    ByVal SKONTO1 As Decimal,  _
                    ByVal SKONTOTAGE1 As Decimal,  _
                    ByVal DATUM_SKONTO2 As Date,  _
                    ByVal SKONTO2 As Decimal,  _
                    ByVal SKONTOTAGE2 As Decimal,  _
                    ByVal NETTOPREIS As Decimal,  _
                    ByVal NETTOPREIS_ABSCHLAG As Decimal,  _
                    ByVal BRUTTOPREIS As Decimal,  _
                    ByVal SKONTO_GRUND As Decimal,  _
                    ByVal SKONTO1_PREIS As Decimal,  _
                    ByVal BRUTTOPREIS_SKONTO1 As Decimal,  _
                    ByVal SKONTO2_PREIS As Decimal,  _
                    ByVal BRUTTOPREIS_SKONTO2 As Decimal,  _
                    ByVal NETTOTAGE As Decimal,  _
                    ByVal T_ZAHLART_KURZ As String,  _
                    ByVal T_ZAHLART_LANG As String,  _
                    ByVal GERUNDET_BRUTTOPREIS As Decimal,  _
                    ByVal GERUNDET_SKONTO_GRUND As Decimal,  _
                    ByVal GERUNDET_SKONTO1_PREIS As Decimal,  _
                    ByVal GERUNDET_BRUTTOPREIS_SKONTO1 As Decimal,  _
                    ByVal GERUNDET_SKONTO2_PREIS As Decimal,  _
                    ByVal GERUNDET_BRUTTOPREIS_SKONTO2 As Decimal,  _
                    ByVal IST_NETTO As Boolean,  _
                    ByVal MWST_TEXT As String,  _
                    ByVal T_WAEHRUNG_KURZ As String,  _
                    ByVal T_WAEHRUNG_LANG As String) As wfp_REP_RECH_KOPF_SELRow
            Dim wfp_REP_RECH_KOPF_SELRowResult As wfp_REP_RECH_KOPF_SELRow = CType(Me.NewRow,wfp_REP_RECH_KOPF_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, NUMMER, BERICHTART, T_RECHNUNGSART_ID, RECHNUNGSART_NUMMER, LANG, DATUM_RECH, DATUM_NETTO, DATUM_LIEFER, DATUM_LEISTBRING, DATUM_STORNO, STORNO_INFO, FREIDATUM1, FREIDATUM2, FREIDATUM3, FREITEXT1, FREITEXT2, FREITEXT3, FREINUM1, FREINUM2, FREINUM3, FREICHECK1, FREICHECK2, FREICHECK3, T_RELTABLE1_ID, T_RELTABLE1_KURZ, T_RELTABLE1_LANG, T_RELTABLE2_ID, T_RELTABLE2_KURZ, T_RELTABLE2_LANG, T_RELTABLE3_ID, T_RELTABLE3_KURZ, T_RELTABLE3_LANG, FREMB_BELEG_NR, BEMERKUNG_EXTERN, BEMERKUNG_INTERN, ID_ADR_KU, RE_NUMMER, DATUM_SKONTO1, SKONTO1, SKONTOTAGE1, DATUM_SKONTO2, SKONTO2, SKONTOTAGE2, NETTOPREIS, NETTOPREIS_ABSCHLAG, BRUTTOPREIS, SKONTO_GRUND, SKONTO1_PREIS, BRUTTOPREIS_SKONTO1, SKONTO2_PREIS, BRUTTOPREIS_SKONTO2, NETTOTAGE, T_ZAHLART_KURZ, T_ZAHLART_LANG, GERUNDET_BRUTTOPREIS, GERUNDET_SKONTO_GRUND, GERUNDET_SKONTO1_PREIS, GERUNDET_BRUTTOPREIS_SKONTO1, GERUNDET_SKONTO2_PREIS, GERUNDET_BRUTTOPREIS_SKONTO2, IST_NETTO, MWST_TEXT, T_WAEHRUNG_KURZ, T_WAEHRUNG_LANG}
            wfp_REP_RECH_KOPF_SELRowResult.ItemArray = columnValuesArray
            Me.Rows.Add(wfp_REP_RECH_KOPF_SELRowResult)
            Return wfp_REP_RECH_KOPF_SELRowResult
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_RECH_KOPF_SELDataTable = CType(MyBase.Clone,wfp_REP_RECH_KOPF_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_RECH_KOPF_SELDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnBERICHTART = MyBase.Columns("BERICHTART")
            Me.columnT_RECHNUNGSART_ID = MyBase.Columns("T_RECHNUNGSART_ID")
            Me.columnRECHNUNGSART_NUMMER = MyBase.Columns("RECHNUNGSART_NUMMER")
            Me.columnLANG = MyBase.Columns("LANG")
            Me.columnDATUM_RECH = MyBase.Columns("DATUM_RECH")
            Me.columnDATUM_NETTO = MyBase.Columns("DATUM_NETTO")
            Me.columnDATUM_LIEFER = MyBase.Columns("DATUM_LIEFER")
            Me.columnDATUM_LEISTBRING = MyBase.Columns("DATUM_LEISTBRING")
            Me.columnDATUM_STORNO = MyBase.Columns("DATUM_STORNO")
            Me.columnSTORNO_INFO = MyBase.Columns("STORNO_INFO")
            Me.columnFREIDATUM1 = MyBase.Columns("FREIDATUM1")
            Me.columnFREIDATUM2 = MyBase.Columns("FREIDATUM2")
            Me.columnFREIDATUM3 = MyBase.Columns("FREIDATUM3")
            Me.columnFREITEXT1 = MyBase.Columns("FREITEXT1")
            Me.columnFREITEXT2 = MyBase.Columns("FREITEXT2")
            Me.columnFREITEXT3 = MyBase.Columns("FREITEXT3")
            Me.columnFREINUM1 = MyBase.Columns("FREINUM1")
            Me.columnFREINUM2 = MyBase.Columns("FREINUM2")
            Me.columnFREINUM3 = MyBase.Columns("FREINUM3")
            Me.columnFREICHECK1 = MyBase.Columns("FREICHECK1")
            Me.columnFREICHECK2 = MyBase.Columns("FREICHECK2")
            Me.columnFREICHECK3 = MyBase.Columns("FREICHECK3")
            Me.columnT_RELTABLE1_ID = MyBase.Columns("T_RELTABLE1_ID")
            Me.columnT_RELTABLE1_KURZ = MyBase.Columns("T_RELTABLE1_KURZ")
            Me.columnT_RELTABLE1_LANG = MyBase.Columns("T_RELTABLE1_LANG")
            Me.columnT_RELTABLE2_ID = MyBase.Columns("T_RELTABLE2_ID")
            Me.columnT_RELTABLE2_KURZ = MyBase.Columns("T_RELTABLE2_KURZ")
            Me.columnT_RELTABLE2_LANG = MyBase.Columns("T_RELTABLE2_LANG")
            Me.columnT_RELTABLE3_ID = MyBase.Columns("T_RELTABLE3_ID")
            Me.columnT_RELTABLE3_KURZ = MyBase.Columns("T_RELTABLE3_KURZ")
            Me.columnT_RELTABLE3_LANG = MyBase.Columns("T_RELTABLE3_LANG")
            Me.columnFREMB_BELEG_NR = MyBase.Columns("FREMB_BELEG_NR")
            Me.columnBEMERKUNG_EXTERN = MyBase.Columns("BEMERKUNG_EXTERN")
            Me.columnBEMERKUNG_INTERN = MyBase.Columns("BEMERKUNG_INTERN")
            Me.columnID_ADR_KU = MyBase.Columns("ID_ADR_KU")
            Me.columnRE_NUMMER = MyBase.Columns("RE_NUMMER")
            Me.columnDATUM_SKONTO1 = MyBase.Columns("DATUM_SKONTO1")
            Me.columnSKONTO1 = MyBase.Columns("SKONTO1")
            Me.columnSKONTOTAGE1 = MyBase.Columns("SKONTOTAGE1")
            Me.columnDATUM_SKONTO2 = MyBase.Columns("DATUM_SKONTO2")
            Me.columnSKONTO2 = MyBase.Columns("SKONTO2")
            Me.columnSKONTOTAGE2 = MyBase.Columns("SKONTOTAGE2")
            Me.columnNETTOPREIS = MyBase.Columns("NETTOPREIS")
            Me.columnNETTOPREIS_ABSCHLAG = MyBase.Columns("NETTOPREIS_ABSCHLAG")
            Me.columnBRUTTOPREIS = MyBase.Columns("BRUTTOPREIS")
            Me.columnSKONTO_GRUND = MyBase.Columns("SKONTO_GRUND")
            Me.columnSKONTO1_PREIS = MyBase.Columns("SKONTO1_PREIS")
            Me.columnBRUTTOPREIS_SKONTO1 = MyBase.Columns("BRUTTOPREIS_SKONTO1")
            Me.columnSKONTO2_PREIS = MyBase.Columns("SKONTO2_PREIS")
            Me.columnBRUTTOPREIS_SKONTO2 = MyBase.Columns("BRUTTOPREIS_SKONTO2")
            Me.columnNETTOTAGE = MyBase.Columns("NETTOTAGE")
            Me.columnT_ZAHLART_KURZ = MyBase.Columns("T_ZAHLART_KURZ")
            Me.columnT_ZAHLART_LANG = MyBase.Columns("T_ZAHLART_LANG")
            Me.columnGERUNDET_BRUTTOPREIS = MyBase.Columns("GERUNDET_BRUTTOPREIS")
            Me.columnGERUNDET_SKONTO_GRUND = MyBase.Columns("GERUNDET_SKONTO_GRUND")
            Me.columnGERUNDET_SKONTO1_PREIS = MyBase.Columns("GERUNDET_SKONTO1_PREIS")
            Me.columnGERUNDET_BRUTTOPREIS_SKONTO1 = MyBase.Columns("GERUNDET_BRUTTOPREIS_SKONTO1")
            Me.columnGERUNDET_SKONTO2_PREIS = MyBase.Columns("GERUNDET_SKONTO2_PREIS")
            Me.columnGERUNDET_BRUTTOPREIS_SKONTO2 = MyBase.Columns("GERUNDET_BRUTTOPREIS_SKONTO2")
            Me.columnIST_NETTO = MyBase.Columns("IST_NETTO")
            Me.columnMWST_TEXT = MyBase.Columns("MWST_TEXT")
            Me.columnT_WAEHRUNG_KURZ = MyBase.Columns("T_WAEHRUNG_KURZ")
            Me.columnT_WAEHRUNG_LANG = MyBase.Columns("T_WAEHRUNG_LANG")
        End Sub
        
    End Class
    
End Class
