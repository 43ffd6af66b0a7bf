Option Strict Off
Option Explicit On

Partial Public Class dsLohnMitarbeiterMonth
    Inherits Global.System.Data.DataSet
    
    Partial Public Class cust_wfp_MonatMitarbeiter_GleitzeitsaldoDataTable
        Inherits Global.System.Data.TypedTableBase(Of cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow)
        
        Private columnGleitzeit As Global.System.Data.DataColumn
        
        Private columnJahr As Global.System.Data.DataColumn
        
        Private columnMonat As Global.System.Data.DataColumn
        
        Private columnSollstunden As Global.System.Data.DataColumn
        
        Private columnIststunden As Global.System.Data.DataColumn
        
        Private columnDifferenz As Global.System.Data.DataColumn
        
        Private columnID_UNQ As Global.System.Data.DataColumn
        
        Private columnID_ADR As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowDeleting As cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowDeleted As cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub Addcust_wfp_MonatMitarbeiter_GleitzeitsaldoRow(ByVal row As cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addcust_wfp_MonatMitarbeiter_GleitzeitsaldoRow(ByVal Gleitzeit As String, ByVal Jahr As String, ByVal Monat As String, ByVal Sollstunden As Decimal, ByVal Iststunden As Decimal, ByVal Differenz As Decimal, ByVal ID_UNQ As Long, ByVal parentwfp_REP_ADR_SELRowBywfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo As wfp_REP_ADR_SELRow) As cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow
            Dim rowcust_wfp_MonatMitarbeiter_GleitzeitsaldoRow As cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow = CType(Me.NewRow,cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow)
            Dim columnValuesArray() As Object = New Object() {Gleitzeit, Jahr, Monat, Sollstunden, Iststunden, Differenz, ID_UNQ, Nothing}
            If (Not (parentwfp_REP_ADR_SELRowBywfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo) Is Nothing) Then
                columnValuesArray(7) = parentwfp_REP_ADR_SELRowBywfp_REP_ADR_SEL_cust_wfp_MonatMitarbeiter_Gleitzeitsaldo(0)
            End If
            rowcust_wfp_MonatMitarbeiter_GleitzeitsaldoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcust_wfp_MonatMitarbeiter_GleitzeitsaldoRow)
            Return rowcust_wfp_MonatMitarbeiter_GleitzeitsaldoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As cust_wfp_MonatMitarbeiter_GleitzeitsaldoDataTable = CType(MyBase.Clone,cust_wfp_MonatMitarbeiter_GleitzeitsaldoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New cust_wfp_MonatMitarbeiter_GleitzeitsaldoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnGleitzeit = MyBase.Columns("Gleitzeit")
            Me.columnJahr = MyBase.Columns("Jahr")
            Me.columnMonat = MyBase.Columns("Monat")
            Me.columnSollstunden = MyBase.Columns("Sollstunden")
            Me.columnIststunden = MyBase.Columns("Iststunden")
            Me.columnDifferenz = MyBase.Columns("Differenz")
            Me.columnID_UNQ = MyBase.Columns("ID_UNQ")
            Me.columnID_ADR = MyBase.Columns("ID_ADR")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnGleitzeit = New Global.System.Data.DataColumn("Gleitzeit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGleitzeit)
            Me.columnJahr = New Global.System.Data.DataColumn("Jahr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJahr)
            Me.columnMonat = New Global.System.Data.DataColumn("Monat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMonat)
            Me.columnSollstunden = New Global.System.Data.DataColumn("Sollstunden", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSollstunden)
            Me.columnIststunden = New Global.System.Data.DataColumn("Iststunden", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIststunden)
            Me.columnDifferenz = New Global.System.Data.DataColumn("Differenz", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDifferenz)
            Me.columnID_UNQ = New Global.System.Data.DataColumn("ID_UNQ", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_UNQ)
            Me.columnID_ADR = New Global.System.Data.DataColumn("ID_ADR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR)
            Me.columnGleitzeit.ReadOnly = true
            Me.columnGleitzeit.MaxLength = 141
            Me.columnJahr.ReadOnly = true
            Me.columnJahr.MaxLength = 4
            Me.columnMonat.ReadOnly = true
            Me.columnMonat.MaxLength = 10
            Me.columnSollstunden.ReadOnly = true
            Me.columnIststunden.ReadOnly = true
            Me.columnDifferenz.ReadOnly = true
            Me.columnID_UNQ.ReadOnly = true
            Me.columnID_ADR.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newcust_wfp_MonatMitarbeiter_GleitzeitsaldoRow() As cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow
            Return CType(Me.NewRow,cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChangedEvent) Is Nothing) Then
                RaiseEvent cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChanged(Me, New cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChangeEvent(CType(e.Row,cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChangingEvent) Is Nothing) Then
                RaiseEvent cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChanging(Me, New cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChangeEvent(CType(e.Row,cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowDeletedEvent) Is Nothing) Then
                RaiseEvent cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowDeleted(Me, New cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChangeEvent(CType(e.Row,cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowDeletingEvent) Is Nothing) Then
                RaiseEvent cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowDeleting(Me, New cust_wfp_MonatMitarbeiter_GleitzeitsaldoRowChangeEvent(CType(e.Row,cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removecust_wfp_MonatMitarbeiter_GleitzeitsaldoRow(ByVal row As cust_wfp_MonatMitarbeiter_GleitzeitsaldoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsLohnMitarbeiterMonth = New dsLohnMitarbeiterMonth()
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
            attribute2.FixedValue = "cust_wfp_MonatMitarbeiter_GleitzeitsaldoDataTable"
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
    Partial Public Class wfp_REP_ADR_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_ADR_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnGUID As Global.System.Data.DataColumn
        
        Private columnNUMMER As Global.System.Data.DataColumn
        
        Private columnID_ACL As Global.System.Data.DataColumn
        
        Private columnACL As Global.System.Data.DataColumn
        
        Private columnACLKURZ As Global.System.Data.DataColumn
        
        Private columnACLLANG As Global.System.Data.DataColumn
        
        Private columnID_ACL_ORG As Global.System.Data.DataColumn
        
        Private columnACL_ORGKURZ As Global.System.Data.DataColumn
        
        Private columnACL_ORGLANG As Global.System.Data.DataColumn
        
        Private columnUSERSKURZ As Global.System.Data.DataColumn
        
        Private columnUSERS_ANDKURZ As Global.System.Data.DataColumn
        
        Private columnDATUM As Global.System.Data.DataColumn
        
        Private columnDATUM_ANDERUNG As Global.System.Data.DataColumn
        
        Private columnUNZULASSIG As Global.System.Data.DataColumn
        
        Private columnMATCHCODE As Global.System.Data.DataColumn
        
        Private columnKURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnFIRMA As Global.System.Data.DataColumn
        
        Private columnANREDE As Global.System.Data.DataColumn
        
        Private columnVORNAME As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnORTTEIL As Global.System.Data.DataColumn
        
        Private columnSTRASSE As Global.System.Data.DataColumn
        
        Private columnPLZ As Global.System.Data.DataColumn
        
        Private columnORT As Global.System.Data.DataColumn
        
        Private columnADRESSE As Global.System.Data.DataColumn
        
        Private columnFULL_ADR As Global.System.Data.DataColumn
        
        Private columnID_T_NATIONEN As Global.System.Data.DataColumn
        
        Private columnT_NATIONENKURZ_INTER As Global.System.Data.DataColumn
        
        Private columnT_NATIONENKURZ_NATIO As Global.System.Data.DataColumn
        
        Private columnT_NATIONENLANG As Global.System.Data.DataColumn
        
        Private columnID_T_BUNDESLAND As Global.System.Data.DataColumn
        
        Private columnT_BUNDESLANDKURZ As Global.System.Data.DataColumn
        
        Private columnT_BUNDESLANDLANG As Global.System.Data.DataColumn
        
        Private columnID_T_LANDKREIS As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISNUMMER As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISKURZ As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISLANG As Global.System.Data.DataColumn
        
        Private columnSTRASSE_LI As Global.System.Data.DataColumn
        
        Private columnPLZ_LI As Global.System.Data.DataColumn
        
        Private columnORT_LI As Global.System.Data.DataColumn
        
        Private columnID_T_NATIONEN_LI As Global.System.Data.DataColumn
        
        Private columnT_NATIONEN_LIKURZ_INTER As Global.System.Data.DataColumn
        
        Private columnT_NATIONEN_LIKURZ_NATIO As Global.System.Data.DataColumn
        
        Private columnT_NATIONEN_LILANG As Global.System.Data.DataColumn
        
        Private columnTELEFON As Global.System.Data.DataColumn
        
        Private columnTELEFAX As Global.System.Data.DataColumn
        
        Private columnMOBIL As Global.System.Data.DataColumn
        
        Private columnEMAIL As Global.System.Data.DataColumn
        
        Private columnINTERNET As Global.System.Data.DataColumn
        
        Private columnSOCIALMEDIA As Global.System.Data.DataColumn
        
        Private columnVOIP As Global.System.Data.DataColumn
        
        Private columnGEBURTSDATUM As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG As Global.System.Data.DataColumn
        
        Private columnIST_BANKEINZUG_BEITRAG As Global.System.Data.DataColumn
        
        Private columnIST_RECHNUNG_BEITRAG As Global.System.Data.DataColumn
        
        Private columnIST_BANK_EINZUG As Global.System.Data.DataColumn
        
        Private columnIST_BANK_UEBERW As Global.System.Data.DataColumn
        
        Private columnIST_KLEINMENGEN As Global.System.Data.DataColumn
        
        Private columnNL_GUID_WEBFIRMA As Global.System.Data.DataColumn
        
        Private columnID_KONTO_DEBITOR As Global.System.Data.DataColumn
        
        Private columnKONTO_DEBITORNUMMER As Global.System.Data.DataColumn
        
        Private columnKONTO_DEBITORKURZ As Global.System.Data.DataColumn
        
        Private columnKONTO_DEBITORLANG As Global.System.Data.DataColumn
        
        Private columnID_KONTO_KREDITOR As Global.System.Data.DataColumn
        
        Private columnKONTO_KREDITORNUMMER As Global.System.Data.DataColumn
        
        Private columnKONTO_KREDITORKURZ As Global.System.Data.DataColumn
        
        Private columnKONTO_KREDITORLANG As Global.System.Data.DataColumn
        
        Private columnFIBU_DEBITORKONTO As Global.System.Data.DataColumn
        
        Private columnFIBU_KREDITORKONTO As Global.System.Data.DataColumn
        
        Private columnSKONTOTAGE1 As Global.System.Data.DataColumn
        
        Private columnSKONTO1 As Global.System.Data.DataColumn
        
        Private columnSKONTOTAGE2 As Global.System.Data.DataColumn
        
        Private columnSKONTO2 As Global.System.Data.DataColumn
        
        Private columnNETTOTAGE As Global.System.Data.DataColumn
        
        Private columnLOGO As Global.System.Data.DataColumn
        
        Private columnID_USERS As Global.System.Data.DataColumn
        
        Private columnID_USERS_ANDERUNG As Global.System.Data.DataColumn
        
        Private columnUID_NUMMER As Global.System.Data.DataColumn
        
        Private columnIBAN As Global.System.Data.DataColumn
        
        Private columnBIC As Global.System.Data.DataColumn
        
        Private columnBANK_LANG As Global.System.Data.DataColumn
        
        Private columnBANK_KURZ As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "wfp_REP_ADR_SEL"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ID_ACLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ACLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ACLKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ACLLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ID_ACL_ORGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL_ORG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ACL_ORGKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL_ORGKURZ
            End Get
        End Property
        
    End Class
    
End Class
