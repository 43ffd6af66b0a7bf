Option Strict Off
Option Explicit On

Partial Public Class dsBM
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_BM_KOPF_POLTER_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_BM_KOPF_POLTER_SELRow)
        
        Private columnID_BM_KOPF As Global.System.Data.DataColumn
        
        Private columnHAB_NAME As Global.System.Data.DataColumn
        
        Private columnLOSNR As Global.System.Data.DataColumn
        
        Private columnPOLTER_NR As Global.System.Data.DataColumn
        
        Private columnLAGERPLATZ As Global.System.Data.DataColumn
        
        Private columnCOORD_Y As Global.System.Data.DataColumn
        
        Private columnCOORD_X As Global.System.Data.DataColumn
        
        Private columnDMS_COORD_Y As Global.System.Data.DataColumn
        
        Private columnDMS_COORD_X As Global.System.Data.DataColumn
        
        Private columnSTK As Global.System.Data.DataColumn
        
        Private columnMENGE As Global.System.Data.DataColumn
        
        Private columnKURZ As Global.System.Data.DataColumn
        
        Private columnHA As Global.System.Data.DataColumn
        
        Private columnHA_LANG As Global.System.Data.DataColumn
        
        Private columnHS As Global.System.Data.DataColumn
        
        Private columnHS_LANG As Global.System.Data.DataColumn
        
        Private columnGKL As Global.System.Data.DataColumn
        
        Private columnGKL_LANG As Global.System.Data.DataColumn
        
        Private columnSTKL As Global.System.Data.DataColumn
        
        Private columnSTKL_LANG As Global.System.Data.DataColumn
        
        Private columnLAENGE As Global.System.Data.DataColumn
        
        Private columnWB_KURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnEINHEIT As Global.System.Data.DataColumn
        
        Private columnID_POLTER As Global.System.Data.DataColumn
        
        Private columnBM_KARTE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_BM_KOPF_POLTER_SELRow(ByVal parentwfp_REP_BM_KOPF_SELRowBywfp_REP_BM_KOPF_SEL_wfp_REP_BM_KOPF_POLTER_SEL As wfp_REP_BM_KOPF_SELRow, ByVal HAB_NAME As String, ByVal LOSNR As String, ByVal POLTER_NR As String, ByVal LAGERPLATZ As String, ByVal COORD_Y As Double, ByVal COORD_X As Double, ByVal DMS_COORD_Y As String, ByVal DMS_COORD_X As String, ByVal STK As Decimal, ByVal MENGE As Decimal, ByVal KURZ As String, ByVal HA As String, ByVal HA_LANG As String, ByVal HS As String, ByVal HS_LANG As String, ByVal GKL As String, ByVal GKL_LANG As String, ByVal STKL As String, ByVal STKL_LANG As String, ByVal LAENGE As String, ByVal WB_KURZBEZEICHNUNG As String, ByVal EINHEIT As String, ByVal BM_KARTE() As Byte) As wfp_REP_BM_KOPF_POLTER_SELRow
            Dim rowwfp_REP_BM_KOPF_POLTER_SELRow As wfp_REP_BM_KOPF_POLTER_SELRow = CType(Me.NewRow,wfp_REP_BM_KOPF_POLTER_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, HAB_NAME, LOSNR, POLTER_NR, LAGERPLATZ, COORD_Y, COORD_X, DMS_COORD_Y, DMS_COORD_X, STK, MENGE, KURZ, HA, HA_LANG, HS, HS_LANG, GKL, GKL_LANG, STKL, STKL_LANG, LAENGE, WB_KURZBEZEICHNUNG, EINHEIT, Nothing, BM_KARTE}
            If (Not (parentwfp_REP_BM_KOPF_SELRowBywfp_REP_BM_KOPF_SEL_wfp_REP_BM_KOPF_POLTER_SEL) Is Nothing) Then
                columnValuesArray(0) = parentwfp_REP_BM_KOPF_SELRowBywfp_REP_BM_KOPF_SEL_wfp_REP_BM_KOPF_POLTER_SEL(0)
            End If
            rowwfp_REP_BM_KOPF_POLTER_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_BM_KOPF_POLTER_SELRow)
            Return rowwfp_REP_BM_KOPF_POLTER_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_BM_KOPF_POLTER_SELDataTable = CType(MyBase.Clone,wfp_REP_BM_KOPF_POLTER_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_BM_KOPF_POLTER_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID_BM_KOPF = MyBase.Columns("ID_BM_KOPF")
            Me.columnHAB_NAME = MyBase.Columns("HAB_NAME")
            Me.columnLOSNR = MyBase.Columns("LOSNR")
            Me.columnPOLTER_NR = MyBase.Columns("POLTER_NR")
            Me.columnLAGERPLATZ = MyBase.Columns("LAGERPLATZ")
            Me.columnCOORD_Y = MyBase.Columns("COORD_Y")
            Me.columnCOORD_X = MyBase.Columns("COORD_X")
            Me.columnDMS_COORD_Y = MyBase.Columns("DMS_COORD_Y")
            Me.columnDMS_COORD_X = MyBase.Columns("DMS_COORD_X")
            Me.columnSTK = MyBase.Columns("STK")
            Me.columnMENGE = MyBase.Columns("MENGE")
            Me.columnKURZ = MyBase.Columns("KURZ")
            Me.columnHA = MyBase.Columns("HA")
            Me.columnHA_LANG = MyBase.Columns("HA_LANG")
            Me.columnHS = MyBase.Columns("HS")
            Me.columnHS_LANG = MyBase.Columns("HS_LANG")
            Me.columnGKL = MyBase.Columns("GKL")
            Me.columnGKL_LANG = MyBase.Columns("GKL_LANG")
            Me.columnSTKL = MyBase.Columns("STKL")
            Me.columnSTKL_LANG = MyBase.Columns("STKL_LANG")
            Me.columnLAENGE = MyBase.Columns("LAENGE")
            Me.columnWB_KURZBEZEICHNUNG = MyBase.Columns("WB_KURZBEZEICHNUNG")
            Me.columnEINHEIT = MyBase.Columns("EINHEIT")
            Me.columnID_POLTER = MyBase.Columns("ID_POLTER")
            Me.columnBM_KARTE = MyBase.Columns("BM_KARTE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID_BM_KOPF = New Global.System.Data.DataColumn("ID_BM_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_BM_KOPF)
            Me.columnHAB_NAME = New Global.System.Data.DataColumn("HAB_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHAB_NAME)
            Me.columnLOSNR = New Global.System.Data.DataColumn("LOSNR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOSNR)
            Me.columnPOLTER_NR = New Global.System.Data.DataColumn("POLTER_NR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOLTER_NR)
            Me.columnLAGERPLATZ = New Global.System.Data.DataColumn("LAGERPLATZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLAGERPLATZ)
            Me.columnCOORD_Y = New Global.System.Data.DataColumn("COORD_Y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOORD_Y)
            Me.columnCOORD_X = New Global.System.Data.DataColumn("COORD_X", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOORD_X)
            Me.columnDMS_COORD_Y = New Global.System.Data.DataColumn("DMS_COORD_Y", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMS_COORD_Y)
            Me.columnDMS_COORD_X = New Global.System.Data.DataColumn("DMS_COORD_X", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDMS_COORD_X)
            Me.columnSTK = New Global.System.Data.DataColumn("STK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTK)
            Me.columnMENGE = New Global.System.Data.DataColumn("MENGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE)
            Me.columnKURZ = New Global.System.Data.DataColumn("KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKURZ)
            Me.columnHA = New Global.System.Data.DataColumn("HA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHA)
            Me.columnHA_LANG = New Global.System.Data.DataColumn("HA_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHA_LANG)
            Me.columnHS = New Global.System.Data.DataColumn("HS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHS)
            Me.columnHS_LANG = New Global.System.Data.DataColumn("HS_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHS_LANG)
            Me.columnGKL = New Global.System.Data.DataColumn("GKL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGKL)
            Me.columnGKL_LANG = New Global.System.Data.DataColumn("GKL_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGKL_LANG)
            Me.columnSTKL = New Global.System.Data.DataColumn("STKL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTKL)
            Me.columnSTKL_LANG = New Global.System.Data.DataColumn("STKL_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTKL_LANG)
            Me.columnLAENGE = New Global.System.Data.DataColumn("LAENGE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLAENGE)
            Me.columnWB_KURZBEZEICHNUNG = New Global.System.Data.DataColumn("WB_KURZBEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWB_KURZBEZEICHNUNG)
            Me.columnEINHEIT = New Global.System.Data.DataColumn("EINHEIT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEINHEIT)
            Me.columnID_POLTER = New Global.System.Data.DataColumn("ID_POLTER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_POLTER)
            Me.columnBM_KARTE = New Global.System.Data.DataColumn("BM_KARTE", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBM_KARTE)
            Me.columnID_BM_KOPF.AllowDBNull = false
            Me.columnHAB_NAME.MaxLength = 20
            Me.columnLOSNR.MaxLength = 20
            Me.columnPOLTER_NR.AllowDBNull = false
            Me.columnPOLTER_NR.MaxLength = 20
            Me.columnLAGERPLATZ.MaxLength = 150
            Me.columnCOORD_Y.ReadOnly = true
            Me.columnCOORD_X.ReadOnly = true
            Me.columnDMS_COORD_Y.ReadOnly = true
            Me.columnDMS_COORD_Y.MaxLength = 12
            Me.columnDMS_COORD_X.ReadOnly = true
            Me.columnDMS_COORD_X.MaxLength = 12
            Me.columnSTK.ReadOnly = true
            Me.columnMENGE.ReadOnly = true
            Me.columnKURZ.MaxLength = 10
            Me.columnHA.ReadOnly = true
            Me.columnHA.MaxLength = 21
            Me.columnHA_LANG.ReadOnly = true
            Me.columnHA_LANG.MaxLength = 81
            Me.columnHS.ReadOnly = true
            Me.columnHS.MaxLength = 21
            Me.columnHS_LANG.ReadOnly = true
            Me.columnHS_LANG.MaxLength = 81
            Me.columnGKL.ReadOnly = true
            Me.columnGKL.MaxLength = 21
            Me.columnGKL_LANG.ReadOnly = true
            Me.columnGKL_LANG.MaxLength = 81
            Me.columnSTKL.ReadOnly = true
            Me.columnSTKL.MaxLength = 21
            Me.columnSTKL_LANG.ReadOnly = true
            Me.columnSTKL_LANG.MaxLength = 81
            Me.columnLAENGE.ReadOnly = true
            Me.columnLAENGE.MaxLength = 2147483647
            Me.columnWB_KURZBEZEICHNUNG.MaxLength = 50
            Me.columnEINHEIT.MaxLength = 10
            Me.columnID_POLTER.AutoIncrement = true
            Me.columnID_POLTER.AutoIncrementSeed = -1
            Me.columnID_POLTER.AutoIncrementStep = -1
            Me.columnID_POLTER.AllowDBNull = false
            Me.columnID_POLTER.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_BM_KOPF_POLTER_SELRow() As wfp_REP_BM_KOPF_POLTER_SELRow
            Return CType(Me.NewRow,wfp_REP_BM_KOPF_POLTER_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_BM_KOPF_POLTER_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_BM_KOPF_POLTER_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_BM_KOPF_POLTER_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_BM_KOPF_POLTER_SELRowChanged(Me, New wfp_REP_BM_KOPF_POLTER_SELRowChangeEvent(CType(e.Row,wfp_REP_BM_KOPF_POLTER_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.wfp_REP_BM_KOPF_POLTER_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_BM_KOPF_POLTER_SELRowChanging(Me, New wfp_REP_BM_KOPF_POLTER_SELRowChangeEvent(CType(e.Row,wfp_REP_BM_KOPF_POLTER_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.wfp_REP_BM_KOPF_POLTER_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_BM_KOPF_POLTER_SELRowDeleted(Me, New wfp_REP_BM_KOPF_POLTER_SELRowChangeEvent(CType(e.Row,wfp_REP_BM_KOPF_POLTER_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.wfp_REP_BM_KOPF_POLTER_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_BM_KOPF_POLTER_SELRowDeleting(Me, New wfp_REP_BM_KOPF_POLTER_SELRowChangeEvent(CType(e.Row,wfp_REP_BM_KOPF_POLTER_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removewfp_REP_BM_KOPF_POLTER_SELRow(ByVal row As wfp_REP_BM_KOPF_POLTER_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsBM = New dsBM()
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
            attribute2.FixedValue = "wfp_REP_BM_KOPF_POLTER_SELDataTable"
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
    Partial Public Class cust_wfp_REP_BM_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of cust_wfp_REP_BM_KOPF_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_BM_KOPF As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "cust_wfp_REP_BM_KOPF_SEL"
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
        Public ReadOnly Property ID_BM_KOPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_BM_KOPF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As cust_wfp_REP_BM_KOPF_SELRow
            Get
                Return CType(Me.Rows(index),cust_wfp_REP_BM_KOPF_SELRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event cust_wfp_REP_BM_KOPF_SELRowChanging As cust_wfp_REP_BM_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event cust_wfp_REP_BM_KOPF_SELRowChanged As cust_wfp_REP_BM_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event cust_wfp_REP_BM_KOPF_SELRowDeleting As cust_wfp_REP_BM_KOPF_SELRowChangeEventHandler
        
    End Class
    
End Class
