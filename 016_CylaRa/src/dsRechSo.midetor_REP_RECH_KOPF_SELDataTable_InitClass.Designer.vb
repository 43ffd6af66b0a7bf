Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_RECH_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_RECH_KOPF_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnBERICHTART = New Global.System.Data.DataColumn("BERICHTART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBERICHTART)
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
            Me.columnDATUM_STORNO = New Global.System.Data.DataColumn("DATUM_STORNO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_STORNO)
            Me.columnSTORNO_INFO = New Global.System.Data.DataColumn("STORNO_INFO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTORNO_INFO)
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
            Me.columnFREICHECK1 = New Global.System.Data.DataColumn("FREICHECK1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREICHECK1)
            Me.columnFREICHECK2 = New Global.System.Data.DataColumn("FREICHECK2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREICHECK2)
            Me.columnFREICHECK3 = New Global.System.Data.DataColumn("FREICHECK3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFREICHECK3)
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
            Me.columnSKONTOTAGE1 = New Global.System.Data.DataColumn("SKONTOTAGE1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE1)
            Me.columnDATUM_SKONTO2 = New Global.System.Data.DataColumn("DATUM_SKONTO2", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_SKONTO2)
            Me.columnSKONTO2 = New Global.System.Data.DataColumn("SKONTO2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTO2)
            Me.columnSKONTOTAGE2 = New Global.System.Data.DataColumn("SKONTOTAGE2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOTAGE2)
            Me.columnNETTOPREIS = New Global.System.Data.DataColumn("NETTOPREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOPREIS)
            Me.columnNETTOPREIS_ABSCHLAG = New Global.System.Data.DataColumn("NETTOPREIS_ABSCHLAG", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOPREIS_ABSCHLAG)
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
            Me.columnNETTOTAGE = New Global.System.Data.DataColumn("NETTOTAGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETTOTAGE)
            Me.columnT_ZAHLART_KURZ = New Global.System.Data.DataColumn("T_ZAHLART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZAHLART_KURZ)
            Me.columnT_ZAHLART_LANG = New Global.System.Data.DataColumn("T_ZAHLART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZAHLART_LANG)
            Me.columnGERUNDET_BRUTTOPREIS = New Global.System.Data.DataColumn("GERUNDET_BRUTTOPREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGERUNDET_BRUTTOPREIS)
            Me.columnGERUNDET_SKONTO_GRUND = New Global.System.Data.DataColumn("GERUNDET_SKONTO_GRUND", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGERUNDET_SKONTO_GRUND)
            Me.columnGERUNDET_SKONTO1_PREIS = New Global.System.Data.DataColumn("GERUNDET_SKONTO1_PREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGERUNDET_SKONTO1_PREIS)
            Me.columnGERUNDET_BRUTTOPREIS_SKONTO1 = New Global.System.Data.DataColumn("GERUNDET_BRUTTOPREIS_SKONTO1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGERUNDET_BRUTTOPREIS_SKONTO1)
            Me.columnGERUNDET_SKONTO2_PREIS = New Global.System.Data.DataColumn("GERUNDET_SKONTO2_PREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGERUNDET_SKONTO2_PREIS)
            Me.columnGERUNDET_BRUTTOPREIS_SKONTO2 = New Global.System.Data.DataColumn("GERUNDET_BRUTTOPREIS_SKONTO2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGERUNDET_BRUTTOPREIS_SKONTO2)
            Me.columnIST_NETTO = New Global.System.Data.DataColumn("IST_NETTO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIST_NETTO)
            Me.columnMWST_TEXT = New Global.System.Data.DataColumn("MWST_TEXT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMWST_TEXT)
            Me.columnT_WAEHRUNG_KURZ = New Global.System.Data.DataColumn("T_WAEHRUNG_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_WAEHRUNG_KURZ)
            Me.columnT_WAEHRUNG_LANG = New Global.System.Data.DataColumn("T_WAEHRUNG_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_WAEHRUNG_LANG)
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnNUMMER.AllowDBNull = false
            Me.columnNUMMER.MaxLength = 20
            Me.columnBERICHTART.ReadOnly = true
            Me.columnBERICHTART.MaxLength = 10
            Me.columnRECHNUNGSART_NUMMER.MaxLength = 10
            Me.columnLANG.MaxLength = 40
            Me.columnDATUM_NETTO.ReadOnly = true
            Me.columnSTORNO_INFO.ReadOnly = true
            Me.columnSTORNO_INFO.MaxLength = 38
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
            Me.columnDATUM_SKONTO1.ReadOnly = true
            Me.columnDATUM_SKONTO2.ReadOnly = true
            Me.columnT_ZAHLART_KURZ.MaxLength = 13
            Me.columnT_ZAHLART_LANG.MaxLength = 40
            Me.columnGERUNDET_BRUTTOPREIS.ReadOnly = true
            Me.columnGERUNDET_SKONTO_GRUND.ReadOnly = true
            Me.columnGERUNDET_SKONTO1_PREIS.ReadOnly = true
            Me.columnGERUNDET_BRUTTOPREIS_SKONTO1.ReadOnly = true
            Me.columnGERUNDET_SKONTO2_PREIS.ReadOnly = true
            Me.columnGERUNDET_BRUTTOPREIS_SKONTO2.ReadOnly = true
            Me.columnIST_NETTO.AllowDBNull = false
            Me.columnMWST_TEXT.ReadOnly = true
            Me.columnMWST_TEXT.MaxLength = 100
            Me.columnT_WAEHRUNG_KURZ.MaxLength = 10
            Me.columnT_WAEHRUNG_LANG.MaxLength = 40
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newwfp_REP_RECH_KOPF_SELRow() As midetor_REP_RECH_KOPF_SELRow
            Return CType(Me.NewRow,midetor_REP_RECH_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New midetor_REP_RECH_KOPF_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(midetor_REP_RECH_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.midetor_REP_RECH_KOPF_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_RECH_KOPF_SELRowChanged(Me, New midetor_REP_RECH_KOPF_SELRowChangeEvent(CType(e.Row,midetor_REP_RECH_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.midetor_REP_RECH_KOPF_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_RECH_KOPF_SELRowChanging(Me, New midetor_REP_RECH_KOPF_SELRowChangeEvent(CType(e.Row,midetor_REP_RECH_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.midetor_REP_RECH_KOPF_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_RECH_KOPF_SELRowDeleted(Me, New midetor_REP_RECH_KOPF_SELRowChangeEvent(CType(e.Row,midetor_REP_RECH_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.midetor_REP_RECH_KOPF_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_RECH_KOPF_SELRowDeleting(Me, New midetor_REP_RECH_KOPF_SELRowChangeEvent(CType(e.Row,midetor_REP_RECH_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removewfp_REP_RECH_KOPF_SELRow(ByVal row As midetor_REP_RECH_KOPF_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsRechSo = New dsRechSo()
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
    Partial Public Class midetor_REP_RECH_ABSCHLAG_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_RECH_ABSCHLAG_SELRow)
        
        Private columnBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnMWST As Global.System.Data.DataColumn
        
        Private columnPREIS As Global.System.Data.DataColumn
        
        Private columnPREIS_GRUND As Global.System.Data.DataColumn
        
        Private columnSKONTOBERECHTIGT As Global.System.Data.DataColumn
        
        Private columnID_RECH_KOPF As Global.System.Data.DataColumn
        
        Private columnMWST_PROZENT As Global.System.Data.DataColumn
        
        Private columnMWST_PREIS As Global.System.Data.DataColumn
        
        Private columnNettopreis As Global.System.Data.DataColumn
        
        Private columnBruttopreis As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "midetor_REP_RECH_ABSCHLAG_SEL"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BEZEICHNUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBEZEICHNUNG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MWSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMWST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PREISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PREIS_GRUNDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREIS_GRUND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SKONTOBERECHTIGTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSKONTOBERECHTIGT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_RECH_KOPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_RECH_KOPF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MWST_PROZENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMWST_PROZENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MWST_PREISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMWST_PREIS
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event midetor_REP_RECH_ABSCHLAG_SELRowChanging As midetor_REP_RECH_ABSCHLAG_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event midetor_REP_RECH_ABSCHLAG_SELRowChanged As midetor_REP_RECH_ABSCHLAG_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event midetor_REP_RECH_ABSCHLAG_SELRowDeleting As midetor_REP_RECH_ABSCHLAG_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event midetor_REP_RECH_ABSCHLAG_SELRowDeleted As midetor_REP_RECH_ABSCHLAG_SELRowChangeEventHandler
        
    End Class
    
End Class
