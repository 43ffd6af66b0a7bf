Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    Partial Public Class udp_REP_HAB_GROUP_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_GROUP_SELRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent udp_REP_HAB_GROUP_SELRowDeleted(Me, New udp_REP_HAB_GROUP_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_GROUP_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent udp_REP_HAB_GROUP_SELRowDeleting(Me, New udp_REP_HAB_GROUP_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_GROUP_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Removeudp_REP_HAB_GROUP_SELRow(ByVal row As udp_REP_HAB_GROUP_SELRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsHAB = New dsHAB()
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
            attribute2.FixedValue = "udp_REP_HAB_GROUP_SELDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.Serializable(),
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>
    Partial Public Class udp_REP_HAB_JALVEVIA_IND_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_JALVEVIA_IND_SELRow)

        Private columnID As Global.System.Data.DataColumn

        Private columnID_HAB_KOPF As Global.System.Data.DataColumn

        Private columnPOS_ID As Global.System.Data.DataColumn

        Private columnHA_ID As Global.System.Data.DataColumn

        Private columnQ_REG_ID As Global.System.Data.DataColumn

        Private columnPOS_MENGE As Global.System.Data.DataColumn

        Private columnEH_POS_MENGE As Global.System.Data.DataColumn

        Private columnHOLZ_SORTIMENT As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New()
            MyBase.New
            Me.TableName = "udp_REP_HAB_JALVEVIA_IND_SEL"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_HAB_KOPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_HAB_KOPF
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property POS_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOS_ID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HA_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHA_ID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property Q_REG_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQ_REG_ID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property POS_MENGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOS_MENGE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property EH_POS_MENGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEH_POS_MENGE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HOLZ_SORTIMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHOLZ_SORTIMENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"), _
         Global.System.ComponentModel.Browsable(false)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As udp_REP_HAB_JALVEVIA_IND_SELRow
            Get
                Return CType(Me.Rows(index), udp_REP_HAB_JALVEVIA_IND_SELRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_JALVEVIA_IND_SELRowChanging As udp_REP_HAB_JALVEVIA_IND_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_JALVEVIA_IND_SELRowChanged As udp_REP_HAB_JALVEVIA_IND_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_JALVEVIA_IND_SELRowDeleting As udp_REP_HAB_JALVEVIA_IND_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_JALVEVIA_IND_SELRowDeleted As udp_REP_HAB_JALVEVIA_IND_SELRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overloads Sub Addudp_REP_HAB_JALVEVIA_IND_SELRow(ByVal row As udp_REP_HAB_JALVEVIA_IND_SELRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overloads Function Addudp_REP_HAB_JALVEVIA_IND_SELRow(ByVal parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL As udp_REP_HAB_KOPF_SELRow, _
                    ByVal POS_ID As String, _
                    ByVal HA_ID As String, _
                    ByVal Q_REG_ID As String, _
                    ByVal POS_MENGE As Decimal, _
                    ByVal EH_POS_MENGE As String, _
                    ByVal HOLZ_SORTIMENT As String) As udp_REP_HAB_JALVEVIA_IND_SELRow
            Dim rowudp_REP_HAB_JALVEVIA_IND_SELRow As udp_REP_HAB_JALVEVIA_IND_SELRow = CType(Me.NewRow, udp_REP_HAB_JALVEVIA_IND_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, POS_ID, HA_ID, Q_REG_ID, POS_MENGE, EH_POS_MENGE, HOLZ_SORTIMENT}
            If (Not (parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL) Is Nothing) Then
                columnValuesArray(1) = parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL(0)
            End If
            rowudp_REP_HAB_JALVEVIA_IND_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowudp_REP_HAB_JALVEVIA_IND_SELRow)
            Return rowudp_REP_HAB_JALVEVIA_IND_SELRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function FindByID(ByVal ID As Integer) As udp_REP_HAB_JALVEVIA_IND_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}), udp_REP_HAB_JALVEVIA_IND_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As udp_REP_HAB_JALVEVIA_IND_SELDataTable = CType(MyBase.Clone, udp_REP_HAB_JALVEVIA_IND_SELDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New udp_REP_HAB_JALVEVIA_IND_SELDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_HAB_KOPF = MyBase.Columns("ID_HAB_KOPF")
            Me.columnPOS_ID = MyBase.Columns("POS_ID")
            Me.columnHA_ID = MyBase.Columns("HA_ID")
            Me.columnQ_REG_ID = MyBase.Columns("Q_REG_ID")
            Me.columnPOS_MENGE = MyBase.Columns("POS_MENGE")
            Me.columnEH_POS_MENGE = MyBase.Columns("EH_POS_MENGE")
            Me.columnHOLZ_SORTIMENT = MyBase.Columns("HOLZ_SORTIMENT")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_HAB_KOPF = New Global.System.Data.DataColumn("ID_HAB_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_HAB_KOPF)
            Me.columnPOS_ID = New Global.System.Data.DataColumn("POS_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOS_ID)
            Me.columnHA_ID = New Global.System.Data.DataColumn("HA_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHA_ID)
            Me.columnQ_REG_ID = New Global.System.Data.DataColumn("Q_REG_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQ_REG_ID)
            Me.columnPOS_MENGE = New Global.System.Data.DataColumn("POS_MENGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOS_MENGE)
            Me.columnEH_POS_MENGE = New Global.System.Data.DataColumn("EH_POS_MENGE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEH_POS_MENGE)
            Me.columnHOLZ_SORTIMENT = New Global.System.Data.DataColumn("HOLZ_SORTIMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHOLZ_SORTIMENT)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnPOS_ID.MaxLength = 2
            Me.columnHA_ID.MaxLength = 10
            Me.columnQ_REG_ID.MaxLength = 10
            Me.columnEH_POS_MENGE.MaxLength = 10
            Me.columnHOLZ_SORTIMENT.MaxLength = 3
            Me.Locale = New Global.System.Globalization.CultureInfo("de")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Newudp_REP_HAB_JALVEVIA_IND_SELRow() As udp_REP_HAB_JALVEVIA_IND_SELRow
            Return CType(Me.NewRow, udp_REP_HAB_JALVEVIA_IND_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New udp_REP_HAB_JALVEVIA_IND_SELRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(udp_REP_HAB_JALVEVIA_IND_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent udp_REP_HAB_JALVEVIA_IND_SELRowChanged(Me, New udp_REP_HAB_JALVEVIA_IND_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_JALVEVIA_IND_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent udp_REP_HAB_JALVEVIA_IND_SELRowChanging(Me, New udp_REP_HAB_JALVEVIA_IND_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_JALVEVIA_IND_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent udp_REP_HAB_JALVEVIA_IND_SELRowDeleted(Me, New udp_REP_HAB_JALVEVIA_IND_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_JALVEVIA_IND_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent udp_REP_HAB_JALVEVIA_IND_SELRowDeleting(Me, New udp_REP_HAB_JALVEVIA_IND_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_JALVEVIA_IND_SELRow), e.Action))
        End Sub

    End Class

End Class
