Partial Public Class dsAuftrag
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_AUFTRAG_KOPF = New Global.System.Data.DataColumn("ID_AUFTRAG_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_AUFTRAG_KOPF)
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
            Me.columnT_KONTONR = New Global.System.Data.DataColumn("T_KONTONR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KONTONR)
            Me.columnT_KONTOKURZ = New Global.System.Data.DataColumn("T_KONTOKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KONTOKURZ)
            Me.columnT_KONTOLANG = New Global.System.Data.DataColumn("T_KONTOLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_KONTOLANG)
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
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnID_AUFTRAG_KOPF.AllowDBNull = false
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
            Me.columnT_KONTONR.MaxLength = 10
            Me.columnT_KONTOKURZ.MaxLength = 10
            Me.columnT_KONTOLANG.MaxLength = 80
            Me.columnFREITEXT1.MaxLength = 50
            Me.columnFREITEXT2.MaxLength = 50
            Me.columnFREITEXT3.MaxLength = 50
            Me.columnFREITEXT4.MaxLength = 50
            Me.columnFREITEXT5.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function Newwfp_REP_AUFTRAG_KOPF_WAREN_SELRow() As wfp_REP_AUFTRAG_KOPF_WAREN_SELRow
            Return CType(Me.NewRow,wfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_AUFTRAG_KOPF_WAREN_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChanged(Me, New wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangeEvent(CType(e.Row,wfp_REP_AUFTRAG_KOPF_WAREN_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChanging(Me, New wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangeEvent(CType(e.Row,wfp_REP_AUFTRAG_KOPF_WAREN_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.wfp_REP_AUFTRAG_KOPF_WAREN_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_AUFTRAG_KOPF_WAREN_SELRowDeleted(Me, New wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangeEvent(CType(e.Row,wfp_REP_AUFTRAG_KOPF_WAREN_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.wfp_REP_AUFTRAG_KOPF_WAREN_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_AUFTRAG_KOPF_WAREN_SELRowDeleting(Me, New wfp_REP_AUFTRAG_KOPF_WAREN_SELRowChangeEvent(CType(e.Row,wfp_REP_AUFTRAG_KOPF_WAREN_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub Removewfp_REP_AUFTRAG_KOPF_WAREN_SELRow(ByVal row As wfp_REP_AUFTRAG_KOPF_WAREN_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAuftrag = New dsAuftrag()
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
            attribute2.FixedValue = "wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable"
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
    Partial Public Class cust_wfp_REP_AUFTRAG_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of cust_wfp_REP_AUFTRAG_KOPF_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_AUFTRAG_KOPF As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "cust_wfp_REP_AUFTRAG_KOPF_SEL"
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ID_AUFTRAG_KOPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_AUFTRAG_KOPF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As cust_wfp_REP_AUFTRAG_KOPF_SELRow
            Get
                Return CType(Me.Rows(index),cust_wfp_REP_AUFTRAG_KOPF_SELRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event cust_wfp_REP_AUFTRAG_KOPF_SELRowChanging As cust_wfp_REP_AUFTRAG_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event cust_wfp_REP_AUFTRAG_KOPF_SELRowChanged As cust_wfp_REP_AUFTRAG_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event cust_wfp_REP_AUFTRAG_KOPF_SELRowDeleting As cust_wfp_REP_AUFTRAG_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event cust_wfp_REP_AUFTRAG_KOPF_SELRowDeleted As cust_wfp_REP_AUFTRAG_KOPF_SELRowChangeEventHandler
        
    End Class
    
End Class
