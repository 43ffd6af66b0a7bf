Option Strict Off
Option Explicit On

Partial Public Class dsAdr02
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_ADR As Global.System.Data.DataColumn
        
        Private columnART As Global.System.Data.DataColumn
        
        Private columnDATUM As Global.System.Data.DataColumn
        
        Private columnDOC_NUMMER As Global.System.Data.DataColumn
        
        Private columnVERTRAG As Global.System.Data.DataColumn
        
        Private columnZAHLBETRAG As Global.System.Data.DataColumn
        
        Private columnZAHLDATUM As Global.System.Data.DataColumn
        
        Private columnDOC_FILENAME As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowDeleted As midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_ADR_MIDETOR32_DOCUMENTE_SELRow(ByVal row As midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_ADR_MIDETOR32_DOCUMENTE_SELRow( _
                    ByVal ID As Integer,  _
                    ByVal parentwfp_REP_ADR_SELRowBywfp_REP_ADR_MIDETOR32_DOCUMENTE_SEL As midetor_REP_ADR_SELRow,  _
                    ByVal ART As String,  _
                    ByVal DATUM As Date,  _
                    ByVal DOC_NUMMER As String,  _
                    ByVal VERTRAG As String,  _
                    ByVal ZAHLBETRAG As Decimal,  _
                    ByVal ZAHLDATUM As Date,  _
                    ByVal DOC_FILENAME As String,  _
                    ByVal BEMERKUNG As String) As midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow
            Dim rowwfp_REP_ADR_MIDETOR32_DOCUMENTE_SELRow As midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow = CType(Me.NewRow,midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow)
            Dim columnValuesArray() As Object = New Object() {ID, Nothing, ART, DATUM, DOC_NUMMER, VERTRAG, ZAHLBETRAG, ZAHLDATUM, DOC_FILENAME, BEMERKUNG}
            If (Not (parentwfp_REP_ADR_SELRowBywfp_REP_ADR_MIDETOR32_DOCUMENTE_SEL) Is Nothing) Then
                columnValuesArray(1) = parentwfp_REP_ADR_SELRowBywfp_REP_ADR_MIDETOR32_DOCUMENTE_SEL(0)
            End If
            rowwfp_REP_ADR_MIDETOR32_DOCUMENTE_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_ADR_MIDETOR32_DOCUMENTE_SELRow)
            Return rowwfp_REP_ADR_MIDETOR32_DOCUMENTE_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELDataTable = CType(MyBase.Clone,midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_ADR = MyBase.Columns("ID_ADR")
            Me.columnART = MyBase.Columns("ART")
            Me.columnDATUM = MyBase.Columns("DATUM")
            Me.columnDOC_NUMMER = MyBase.Columns("DOC_NUMMER")
            Me.columnVERTRAG = MyBase.Columns("VERTRAG")
            Me.columnZAHLBETRAG = MyBase.Columns("ZAHLBETRAG")
            Me.columnZAHLDATUM = MyBase.Columns("ZAHLDATUM")
            Me.columnDOC_FILENAME = MyBase.Columns("DOC_FILENAME")
            Me.columnBEMERKUNG = MyBase.Columns("BEMERKUNG")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_ADR = New Global.System.Data.DataColumn("ID_ADR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR)
            Me.columnART = New Global.System.Data.DataColumn("ART", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnART)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnDOC_NUMMER = New Global.System.Data.DataColumn("DOC_NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDOC_NUMMER)
            Me.columnVERTRAG = New Global.System.Data.DataColumn("VERTRAG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVERTRAG)
            Me.columnZAHLBETRAG = New Global.System.Data.DataColumn("ZAHLBETRAG", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZAHLBETRAG)
            Me.columnZAHLDATUM = New Global.System.Data.DataColumn("ZAHLDATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZAHLDATUM)
            Me.columnDOC_FILENAME = New Global.System.Data.DataColumn("DOC_FILENAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDOC_FILENAME)
            Me.columnBEMERKUNG = New Global.System.Data.DataColumn("BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG)
            Me.columnID.ReadOnly = true
            Me.columnID_ADR.ReadOnly = true
            Me.columnART.ReadOnly = true
            Me.columnART.MaxLength = 50
            Me.columnDATUM.ReadOnly = true
            Me.columnDOC_NUMMER.ReadOnly = true
            Me.columnDOC_NUMMER.MaxLength = 20
            Me.columnVERTRAG.ReadOnly = true
            Me.columnVERTRAG.MaxLength = 20
            Me.columnZAHLBETRAG.ReadOnly = true
            Me.columnZAHLDATUM.ReadOnly = true
            Me.columnDOC_FILENAME.ReadOnly = true
            Me.columnDOC_FILENAME.MaxLength = 300
            Me.columnBEMERKUNG.ReadOnly = true
            Me.columnBEMERKUNG.MaxLength = 2000
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_ADR_MIDETOR32_DOCUMENTE_SELRow() As midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow
            Return CType(Me.NewRow,midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChanged(Me, New midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChanging(Me, New midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowDeleted(Me, New midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowDeleting(Me, New midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removewfp_REP_ADR_MIDETOR32_DOCUMENTE_SELRow(ByVal row As midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAdr02 = New dsAdr02()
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
            attribute2.FixedValue = "midetor_REP_ADR_MIDETOR32_DOCUMENTE_SELDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class midetor_REP_ADR_SELRow
        Inherits Global.System.Data.DataRow
        
        Private tablewfp_REP_ADR_SEL As midetor_REP_ADR_SELDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablewfp_REP_ADR_SEL = CType(Me.Table,midetor_REP_ADR_SELDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Integer
            
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_SEL.IDColumn),Integer)
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property GUID() As System.Guid
            Get
                Dim value As Object = Me(Me.tablewfp_REP_ADR_SEL.GUIDColumn)
                If (value Is Nothing) OrElse Global.System.Convert.IsDBNull(value) Then
                    Return CType(Nothing,Global.System.Guid)
                Else
                    Return CType(value,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tablewfp_REP_ADR_SEL.GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NUMMER() As String
            
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_SEL.NUMMERColumn),String)
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.NUMMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ACL() As Integer
            
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_SEL.ID_ACLColumn),Integer)
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.ID_ACLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.ACLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.ACLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACLKURZ() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.ACLKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLKURZ' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.ACLKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACLLANG() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.ACLLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACLLANG' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.ACLLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID_ACL_ORG() As Integer
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.ID_ACL_ORGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID_ACL_ORG' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.ID_ACL_ORGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL_ORGKURZ() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.ACL_ORGKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGKURZ' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.ACL_ORGKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ACL_ORGLANG() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.ACL_ORGLANGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACL_ORGLANG' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.ACL_ORGLANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property USERSKURZ() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.USERSKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERSKURZ' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.USERSKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property USERS_ANDKURZ() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.USERS_ANDKURZColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'USERS_ANDKURZ' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.USERS_ANDKURZColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM() As Date
            
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_SEL.DATUMColumn),Date)
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.DATUMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DATUM_ANDERUNG() As Date
            
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_SEL.DATUM_ANDERUNGColumn),Date)
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.DATUM_ANDERUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property UNZULASSIG() As Boolean
            
            Get
                Return CType(Me(Me.tablewfp_REP_ADR_SEL.UNZULASSIGColumn),Boolean)
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.UNZULASSIGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MATCHCODE() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.MATCHCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MATCHCODE' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.MATCHCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property AKADEMISCHER_TITEL() As String
            
            Get
                Try 
                    Return CType(Me(Me.tablewfp_REP_ADR_SEL.AKADEMISCHER_TITELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AKADEMISCHER_TITEL' in table 'midetor_REP_ADR_SEL' is DBNull.", e)
                End Try
            End Get
            
            Set
                Me(Me.tablewfp_REP_ADR_SEL.AKADEMISCHER_TITELColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
