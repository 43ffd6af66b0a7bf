Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_RECH_ABSCHLAG_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_RECH_ABSCHLAG_SELRow)
        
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
        Public ReadOnly Property NettopreisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNettopreis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BruttopreisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBruttopreis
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As wfp_REP_RECH_ABSCHLAG_SELRow
            Get
                Return CType(Me.Rows(index),wfp_REP_RECH_ABSCHLAG_SELRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_RECH_ABSCHLAG_SELRowChanging As wfp_REP_RECH_ABSCHLAG_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_RECH_ABSCHLAG_SELRowChanged As wfp_REP_RECH_ABSCHLAG_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_RECH_ABSCHLAG_SELRowDeleting As wfp_REP_RECH_ABSCHLAG_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_RECH_ABSCHLAG_SELRowDeleted As wfp_REP_RECH_ABSCHLAG_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_RECH_ABSCHLAG_SELRow(ByVal row As wfp_REP_RECH_ABSCHLAG_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function Addwfp_REP_RECH_ABSCHLAG_SELRow( _
                    ByVal BEZEICHNUNG As String,  _
                    ByVal MWST As String,  _
                    ByVal PREIS As Decimal,  _
                    ByVal PREIS_GRUND As Decimal,  _
                    ByVal SKONTOBERECHTIGT As String,  _
                    ByVal ID_RECH_KOPF As Integer,  _
                    ByVal MWST_PROZENT As Decimal,  _
                    ByVal MWST_PREIS As Decimal,  _
                    ByVal Nettopreis As Decimal,  _
                    ByVal Bruttopreis As Decimal) As wfp_REP_RECH_ABSCHLAG_SELRow
            Dim rowwfp_REP_RECH_ABSCHLAG_SELRow As wfp_REP_RECH_ABSCHLAG_SELRow = CType(Me.NewRow,wfp_REP_RECH_ABSCHLAG_SELRow)
            Dim columnValuesArray() As Object = New Object() {BEZEICHNUNG, MWST, PREIS, PREIS_GRUND, SKONTOBERECHTIGT, ID_RECH_KOPF, MWST_PROZENT, MWST_PREIS, Nettopreis, Bruttopreis}
            rowwfp_REP_RECH_ABSCHLAG_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_RECH_ABSCHLAG_SELRow)
            Return rowwfp_REP_RECH_ABSCHLAG_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_RECH_ABSCHLAG_SELDataTable = CType(MyBase.Clone,wfp_REP_RECH_ABSCHLAG_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_RECH_ABSCHLAG_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnBEZEICHNUNG = MyBase.Columns("BEZEICHNUNG")
            Me.columnMWST = MyBase.Columns("MWST")
            Me.columnPREIS = MyBase.Columns("PREIS")
            Me.columnPREIS_GRUND = MyBase.Columns("PREIS_GRUND")
            Me.columnSKONTOBERECHTIGT = MyBase.Columns("SKONTOBERECHTIGT")
            Me.columnID_RECH_KOPF = MyBase.Columns("ID_RECH_KOPF")
            Me.columnMWST_PROZENT = MyBase.Columns("MWST_PROZENT")
            Me.columnMWST_PREIS = MyBase.Columns("MWST_PREIS")
            Me.columnNettopreis = MyBase.Columns("Nettopreis")
            Me.columnBruttopreis = MyBase.Columns("Bruttopreis")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnBEZEICHNUNG = New Global.System.Data.DataColumn("BEZEICHNUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEZEICHNUNG)
            Me.columnMWST = New Global.System.Data.DataColumn("MWST", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMWST)
            Me.columnPREIS = New Global.System.Data.DataColumn("PREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREIS)
            Me.columnPREIS_GRUND = New Global.System.Data.DataColumn("PREIS_GRUND", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREIS_GRUND)
            Me.columnSKONTOBERECHTIGT = New Global.System.Data.DataColumn("SKONTOBERECHTIGT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSKONTOBERECHTIGT)
            Me.columnID_RECH_KOPF = New Global.System.Data.DataColumn("ID_RECH_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_RECH_KOPF)
            Me.columnMWST_PROZENT = New Global.System.Data.DataColumn("MWST_PROZENT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMWST_PROZENT)
            Me.columnMWST_PREIS = New Global.System.Data.DataColumn("MWST_PREIS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMWST_PREIS)
            Me.columnNettopreis = New Global.System.Data.DataColumn("Nettopreis", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNettopreis)
            Me.columnBruttopreis = New Global.System.Data.DataColumn("Bruttopreis", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBruttopreis)
            Me.columnBEZEICHNUNG.MaxLength = 50
            Me.columnMWST.MaxLength = 10
            Me.columnSKONTOBERECHTIGT.ReadOnly = true
            Me.columnSKONTOBERECHTIGT.MaxLength = 1
            Me.columnID_RECH_KOPF.ReadOnly = true
            Me.columnMWST_PREIS.ReadOnly = true
            Me.columnNettopreis.ReadOnly = true
            Me.columnBruttopreis.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newwfp_REP_RECH_ABSCHLAG_SELRow() As wfp_REP_RECH_ABSCHLAG_SELRow
            Return CType(Me.NewRow,wfp_REP_RECH_ABSCHLAG_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_RECH_ABSCHLAG_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_RECH_ABSCHLAG_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_RECH_ABSCHLAG_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_RECH_ABSCHLAG_SELRowChanged(Me, New wfp_REP_RECH_ABSCHLAG_SELRowChangeEvent(CType(e.Row,wfp_REP_RECH_ABSCHLAG_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.wfp_REP_RECH_ABSCHLAG_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_RECH_ABSCHLAG_SELRowChanging(Me, New wfp_REP_RECH_ABSCHLAG_SELRowChangeEvent(CType(e.Row,wfp_REP_RECH_ABSCHLAG_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.wfp_REP_RECH_ABSCHLAG_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_RECH_ABSCHLAG_SELRowDeleted(Me, New wfp_REP_RECH_ABSCHLAG_SELRowChangeEvent(CType(e.Row,wfp_REP_RECH_ABSCHLAG_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.wfp_REP_RECH_ABSCHLAG_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_RECH_ABSCHLAG_SELRowDeleting(Me, New wfp_REP_RECH_ABSCHLAG_SELRowChangeEvent(CType(e.Row,wfp_REP_RECH_ABSCHLAG_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removewfp_REP_RECH_ABSCHLAG_SELRow(ByVal row As wfp_REP_RECH_ABSCHLAG_SELRow)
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
            attribute2.FixedValue = "wfp_REP_RECH_ABSCHLAG_SELDataTable"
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
    Partial Public Class wfp_REP_RECH_MWST_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_RECH_MWST_SELRow)
        
        Private columnPREIS_GRUND As Global.System.Data.DataColumn
        
        Private columnMWST As Global.System.Data.DataColumn
        
        Private columnPREIS As Global.System.Data.DataColumn
        
        Private columnIST_NETTO As Global.System.Data.DataColumn
        
        Private columnMWST_TEXT As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "wfp_REP_RECH_MWST_SEL"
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
        Public ReadOnly Property PREIS_GRUNDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREIS_GRUND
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As wfp_REP_RECH_MWST_SELRow
            Get
                Return CType(Me.Rows(index),wfp_REP_RECH_MWST_SELRow)
            End Get
        End Property
        
    End Class
    
End Class
