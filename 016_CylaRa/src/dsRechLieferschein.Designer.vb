Option Strict Off
Option Explicit On

Partial Public Class dsRechLieferschein
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_RECH_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_RECH_KOPF_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Addwfp_REP_RECH_KOPF_SELRow( _
                    ByVal NUMMER As String,  _
                    ByVal T_RECHNUNGSART_ID As Integer,  _
                    ByVal RECHNUNGSART_NUMMER As String,  _
                    ByVal LANG As String,  _
                    ByVal DATUM_RECH As Date,  _
                    ByVal DATUM_NETTO As Date,  _
                    ByVal DATUM_LIEFER As Date,  _
                    ByVal DATUM_LEISTBRING As Date,  _
                    ByVal FREIDATUM1 As Date,  _
                    ByVal FREIDATUM2 As Date,  _
                    ByVal FREIDATUM3 As Date,  _
                    ByVal FREITEXT1 As String,  _
                    ByVal FREITEXT2 As String,  _
                    ByVal FREITEXT3 As String,  _
                    ByVal FREINUM1 As Decimal,  _
                    ByVal FREINUM2 As Decimal,  _
                    ByVal FREINUM3 As Decimal,  _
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
                    ByVal SKONTOTAGE1 As Integer,  _
                    ByVal DATUM_SKONTO2 As Date,  _
                    ByVal SKONTO2 As Decimal,  _
                    ByVal SKONTOTAGE2 As Integer,  _
                    ByVal NETTOPREIS As Decimal,  _
                    ByVal BRUTTOPREIS As Decimal,  _
                    ByVal SKONTO_GRUND As Decimal,  _
                    ByVal SKONTO1_PREIS As Decimal,  _
                    ByVal BRUTTOPREIS_SKONTO1 As Decimal,  _
                    ByVal SKONTO2_PREIS As Decimal,  _
                    ByVal BRUTTOPREIS_SKONTO2 As Decimal,  _
                    ByVal NETTOTAGE As Integer) As midetor_REP_RECH_KOPF_SELRow
            Dim midetor_REP_RECH_KOPF_SELRowObj As midetor_REP_RECH_KOPF_SELRow = CType(Me.NewRow,midetor_REP_RECH_KOPF_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, NUMMER, T_RECHNUNGSART_ID, RECHNUNGSART_NUMMER, LANG, DATUM_RECH, DATUM_NETTO, DATUM_LIEFER, DATUM_LEISTBRING, FREIDATUM1, FREIDATUM2, FREIDATUM3, FREITEXT1, FREITEXT2, FREITEXT3, FREINUM1, FREINUM2, FREINUM3, T_RELTABLE1_ID, T_RELTABLE1_KURZ, T_RELTABLE1_LANG, T_RELTABLE2_ID, T_RELTABLE2_KURZ, T_RELTABLE2_LANG, T_RELTABLE3_ID, T_RELTABLE3_KURZ, T_RELTABLE3_LANG, FREMB_BELEG_NR, BEMERKUNG_EXTERN, BEMERKUNG_INTERN, ID_ADR_KU, RE_NUMMER, DATUM_SKONTO1, SKONTO1, SKONTOTAGE1, DATUM_SKONTO2, SKONTO2, SKONTOTAGE2, NETTOPREIS, BRUTTOPREIS, SKONTO_GRUND, SKONTO1_PREIS, BRUTTOPREIS_SKONTO1, SKONTO2_PREIS, BRUTTOPREIS_SKONTO2, NETTOTAGE}
            midetor_REP_RECH_KOPF_SELRowObj.ItemArray = columnValuesArray
            Me.Rows.Add(midetor_REP_RECH_KOPF_SELRowObj)
            Return midetor_REP_RECH_KOPF_SELRowObj
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As midetor_REP_RECH_KOPF_SELDataTable = CType(MyBase.Clone,midetor_REP_RECH_KOPF_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New midetor_REP_RECH_KOPF_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnT_RECHNUNGSART_ID = MyBase.Columns("T_RECHNUNGSART_ID")
            Me.columnRECHNUNGSART_NUMMER = MyBase.Columns("RECHNUNGSART_NUMMER")
            Me.columnLANG = MyBase.Columns("LANG")
            Me.columnDATUM_RECH = MyBase.Columns("DATUM_RECH")
            Me.columnDATUM_NETTO = MyBase.Columns("DATUM_NETTO")
            Me.columnDATUM_LIEFER = MyBase.Columns("DATUM_LIEFER")
            Me.columnDATUM_LEISTBRING = MyBase.Columns("DATUM_LEISTBRING")
            Me.columnFREIDATUM1 = MyBase.Columns("FREIDATUM1")
            Me.columnFREIDATUM2 = MyBase.Columns("FREIDATUM2")
            Me.columnFREIDATUM3 = MyBase.Columns("FREIDATUM3")
            Me.columnFREITEXT1 = MyBase.Columns("FREITEXT1")
            Me.columnFREITEXT2 = MyBase.Columns("FREITEXT2")
            Me.columnFREITEXT3 = MyBase.Columns("FREITEXT3")
            Me.columnFREINUM1 = MyBase.Columns("FREINUM1")
            Me.columnFREINUM2 = MyBase.Columns("FREINUM2")
            Me.columnFREINUM3 = MyBase.Columns("FREINUM3")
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
            Me.columnBRUTTOPREIS = MyBase.Columns("BRUTTOPREIS")
            Me.columnSKONTO_GRUND = MyBase.Columns("SKONTO_GRUND")
            Me.columnSKONTO1_PREIS = MyBase.Columns("SKONTO1_PREIS")
            Me.columnBRUTTOPREIS_SKONTO1 = MyBase.Columns("BRUTTOPREIS_SKONTO1")
            Me.columnSKONTO2_PREIS = MyBase.Columns("SKONTO2_PREIS")
            Me.columnBRUTTOPREIS_SKONTO2 = MyBase.Columns("BRUTTOPREIS_SKONTO2")
            Me.columnNETTOTAGE = MyBase.Columns("NETTOTAGE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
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
            Me.columnDATUM_RECH = New Global.System.Data.DataColumn("DATUM_RECH", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_RECH)
            Me.columnDATUM_NETTO = New Global.System.Data.DataColumn("DATUM_NETTO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_NETTO)
            Me.columnDATUM_LIEFER = New Global.System.Data.DataColumn("DATUM_LIEFER", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_LIEFER)
            Me.columnDATUM_LEISTBRING = New Global.System.Data.DataColumn("DATUM_LEISTBRING", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_LEISTBRING)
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
            Me.columnFREMB_BELEG_NR = New Global.System.Data.DataColumn("FREMB_BELEG_NR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREMB_BELEG_NR)
            Me.columnBEMERKUNG_EXTERN = New Global.System.Data.DataColumn("BEMERKUNG_EXTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_EXTERN)
            Me.columnBEMERKUNG_INTERN = New Global.System.Data.DataColumn("BEMERKUNG_INTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_INTERN)
            Me.columnID_ADR_KU = New Global.System.Data.DataColumn("ID_ADR_KU", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR_KU)
            Me.columnRE_NUMMER = New Global.System.Data.DataColumn("RE_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRE_NUMMER)
            Me.columnDATUM_SKONTO1 = New Global.System.Data.DataColumn("DATUM_SKONTO1", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_SKONTO1)
            Me.columnSKONTO1 = New Global.System.Data.DataColumn("SKONTO1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO1)
            Me.columnSKONTOTAGE1 = New Global.System.Data.DataColumn("SKONTOTAGE1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE1)
            Me.columnDATUM_SKONTO2 = New Global.System.Data.DataColumn("DATUM_SKONTO2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_SKONTO2)
            Me.columnSKONTO2 = New Global.System.Data.DataColumn("SKONTO2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO2)
            Me.columnSKONTOTAGE2 = New Global.System.Data.DataColumn("SKONTOTAGE2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE2)
            Me.columnNETTOPREIS = New Global.System.Data.DataColumn("NETTOPREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOPREIS)
            Me.columnBRUTTOPREIS = New Global.System.Data.DataColumn("BRUTTOPREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRUTTOPREIS)
            Me.columnSKONTO_GRUND = New Global.System.Data.DataColumn("SKONTO_GRUND", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO_GRUND)
            Me.columnSKONTO1_PREIS = New Global.System.Data.DataColumn("SKONTO1_PREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO1_PREIS)
            Me.columnBRUTTOPREIS_SKONTO1 = New Global.System.Data.DataColumn("BRUTTOPREIS_SKONTO1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRUTTOPREIS_SKONTO1)
            Me.columnSKONTO2_PREIS = New Global.System.Data.DataColumn("SKONTO2_PREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO2_PREIS)
            Me.columnBRUTTOPREIS_SKONTO2 = New Global.System.Data.DataColumn("BRUTTOPREIS_SKONTO2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRUTTOPREIS_SKONTO2)
            Me.columnNETTOTAGE = New Global.System.Data.DataColumn("NETTOTAGE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE)
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnNUMMER.AllowDBNull = false
            Me.columnNUMMER.MaxLength = 20
            Me.columnRECHNUNGSART_NUMMER.MaxLength = 10
            Me.columnLANG.MaxLength = 40
            Me.columnFREITEXT1.MaxLength = 50
            Me.columnFREITEXT2.MaxLength = 50
            Me.columnFREITEXT3.MaxLength = 50
            Me.columnT_RELTABLE1_KURZ.MaxLength = 10
            Me.columnT_RELTABLE1_LANG.MaxLength = 40
            Me.columnT_RELTABLE2_KURZ.MaxLength = 10
            Me.columnT_RELTABLE2_LANG.MaxLength = 40
            Me.columnT_RELTABLE3_KURZ.MaxLength = 10
            Me.columnT_RELTABLE3_LANG.MaxLength = 40
            Me.columnFREMB_BELEG_NR.MaxLength = 25
            Me.columnBEMERKUNG_EXTERN.MaxLength = 2000
            Me.columnBEMERKUNG_INTERN.MaxLength = 2000
            Me.columnRE_NUMMER.ReadOnly = true
            Me.columnRE_NUMMER.MaxLength = 20
            Me.columnSKONTOTAGE1.ReadOnly = true
            Me.columnSKONTOTAGE2.ReadOnly = true
            Me.columnNETTOTAGE.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Newwfp_REP_RECH_KOPF_SELRow() As midetor_REP_RECH_KOPF_SELRow
            Return CType(Me.NewRow,midetor_REP_RECH_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New midetor_REP_RECH_KOPF_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(midetor_REP_RECH_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.midetor_REP_RECH_KOPF_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_RECH_KOPF_SELRowChanged(Me, New midetor_REP_RECH_KOPF_SELRowChangeEvent(CType(e.Row,midetor_REP_RECH_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.midetor_REP_RECH_KOPF_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_RECH_KOPF_SELRowChanging(Me, New midetor_REP_RECH_KOPF_SELRowChangeEvent(CType(e.Row,midetor_REP_RECH_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.midetor_REP_RECH_KOPF_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_RECH_KOPF_SELRowDeleted(Me, New midetor_REP_RECH_KOPF_SELRowChangeEvent(CType(e.Row,midetor_REP_RECH_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.midetor_REP_RECH_KOPF_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_RECH_KOPF_SELRowDeleting(Me, New midetor_REP_RECH_KOPF_SELRowChangeEvent(CType(e.Row,midetor_REP_RECH_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub Removewfp_REP_RECH_KOPF_SELRow(ByVal row As midetor_REP_RECH_KOPF_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsRechLieferschein = New dsRechLieferschein()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "midetor_REP_RECH_KOPF_SELDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class cust_midetor_REP_RECH_FUSS_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of cust_midetor_REP_RECH_FUSS_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_RECH_KOPF As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "cust_midetor_REP_RECH_FUSS_SEL"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event cust_midetor_REP_RECH_FUSS_SELRowChanging As cust_midetor_REP_RECH_FUSS_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event cust_midetor_REP_RECH_FUSS_SELRowChanged As cust_midetor_REP_RECH_FUSS_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event cust_midetor_REP_RECH_FUSS_SELRowDeleting As cust_midetor_REP_RECH_FUSS_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event cust_midetor_REP_RECH_FUSS_SELRowDeleted As cust_midetor_REP_RECH_FUSS_SELRowChangeEventHandler
        
    End Class
    
End Class
