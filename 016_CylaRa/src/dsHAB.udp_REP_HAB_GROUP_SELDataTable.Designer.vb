Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements DevExpress.Data.IDisplayNameProvider

    Partial Public Class udp_REP_HAB_LOS_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_LOS_KOPF_SELRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent udp_REP_HAB_LOS_KOPF_SELRowChanging(Me, New udp_REP_HAB_LOS_KOPF_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_LOS_KOPF_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent udp_REP_HAB_LOS_KOPF_SELRowDeleted(Me, New udp_REP_HAB_LOS_KOPF_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_LOS_KOPF_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent udp_REP_HAB_LOS_KOPF_SELRowDeleting(Me, New udp_REP_HAB_LOS_KOPF_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_LOS_KOPF_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Removeudp_REP_HAB_LOS_KOPF_SELRow(ByVal row As udp_REP_HAB_LOS_KOPF_SELRow)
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
            attribute2.FixedValue = "udp_REP_HAB_LOS_KOPF_SELDataTable"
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
    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class udp_REP_HAB_GROUP_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_GROUP_SELRow)

        Private columnID As Global.System.Data.DataColumn

        Private columnID_HAB_KOPF As Global.System.Data.DataColumn

        Private columnID_LOS_KOPF As Global.System.Data.DataColumn

        Private columnT_HOLZSORTE_KURZ As Global.System.Data.DataColumn

        Private columnT_HOLZART_KURZ As Global.System.Data.DataColumn

        Private columnT_GKL_KURZ As Global.System.Data.DataColumn

        Private columnT_STKL_KURZ As Global.System.Data.DataColumn

        Private columnSUM_MENGE As Global.System.Data.DataColumn

        Private columnT_ME_KURZ As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "udp_REP_HAB_GROUP_SEL"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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
            Me.InitVars()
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
        Public ReadOnly Property ID_LOS_KOPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_LOS_KOPF
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_HOLZSORTE_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_HOLZSORTE_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_HOLZART_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_HOLZART_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_GKL_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_GKL_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_STKL_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_STKL_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property SUM_MENGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUM_MENGE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ME_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ME_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As udp_REP_HAB_GROUP_SELRow
            Get
                Return CType(Me.Rows(index), udp_REP_HAB_GROUP_SELRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_GROUP_SELRowChanging As udp_REP_HAB_GROUP_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_GROUP_SELRowChanged As udp_REP_HAB_GROUP_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_GROUP_SELRowDeleting As udp_REP_HAB_GROUP_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_GROUP_SELRowDeleted As udp_REP_HAB_GROUP_SELRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overloads Sub Addudp_REP_HAB_GROUP_SELRow(ByVal row As udp_REP_HAB_GROUP_SELRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overloads Function Addudp_REP_HAB_GROUP_SELRow(ByVal ID As Long, ByVal parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL As udp_REP_HAB_KOPF_SELRow, ByVal parentudp_REP_HAB_LOS_KOPF_SELRowByudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL As udp_REP_HAB_LOS_KOPF_SELRow, ByVal T_HOLZSORTE_KURZ As String, ByVal T_HOLZART_KURZ As String, ByVal T_GKL_KURZ As String, ByVal T_STKL_KURZ As String, ByVal SUM_MENGE As Decimal, ByVal T_ME_KURZ As String) As udp_REP_HAB_GROUP_SELRow
            Dim rowudp_REP_HAB_GROUP_SELRow As udp_REP_HAB_GROUP_SELRow = CType(Me.NewRow, udp_REP_HAB_GROUP_SELRow)
            Dim columnValuesArray() As Object = New Object() {ID, Nothing, Nothing, T_HOLZSORTE_KURZ, T_HOLZART_KURZ, T_GKL_KURZ, T_STKL_KURZ, SUM_MENGE, T_ME_KURZ}
            If (Not (parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL) Is Nothing) Then
                columnValuesArray(1) = parentudp_REP_HAB_KOPF_SELRowByudp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL(0)
            End If
            If (Not (parentudp_REP_HAB_LOS_KOPF_SELRowByudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL) Is Nothing) Then
                columnValuesArray(2) = parentudp_REP_HAB_LOS_KOPF_SELRowByudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL(0)
            End If
            rowudp_REP_HAB_GROUP_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowudp_REP_HAB_GROUP_SELRow)
            Return rowudp_REP_HAB_GROUP_SELRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As udp_REP_HAB_GROUP_SELDataTable = CType(MyBase.Clone, udp_REP_HAB_GROUP_SELDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New udp_REP_HAB_GROUP_SELDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_HAB_KOPF = MyBase.Columns("ID_HAB_KOPF")
            Me.columnID_LOS_KOPF = MyBase.Columns("ID_LOS_KOPF")
            Me.columnT_HOLZSORTE_KURZ = MyBase.Columns("T_HOLZSORTE_KURZ")
            Me.columnT_HOLZART_KURZ = MyBase.Columns("T_HOLZART_KURZ")
            Me.columnT_GKL_KURZ = MyBase.Columns("T_GKL_KURZ")
            Me.columnT_STKL_KURZ = MyBase.Columns("T_STKL_KURZ")
            Me.columnSUM_MENGE = MyBase.Columns("SUM_MENGE")
            Me.columnT_ME_KURZ = MyBase.Columns("T_ME_KURZ")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_HAB_KOPF = New Global.System.Data.DataColumn("ID_HAB_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_HAB_KOPF)
            Me.columnID_LOS_KOPF = New Global.System.Data.DataColumn("ID_LOS_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_LOS_KOPF)
            Me.columnT_HOLZSORTE_KURZ = New Global.System.Data.DataColumn("T_HOLZSORTE_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HOLZSORTE_KURZ)
            Me.columnT_HOLZART_KURZ = New Global.System.Data.DataColumn("T_HOLZART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_HOLZART_KURZ)
            Me.columnT_GKL_KURZ = New Global.System.Data.DataColumn("T_GKL_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_GKL_KURZ)
            Me.columnT_STKL_KURZ = New Global.System.Data.DataColumn("T_STKL_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_STKL_KURZ)
            Me.columnSUM_MENGE = New Global.System.Data.DataColumn("SUM_MENGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_MENGE)
            Me.columnT_ME_KURZ = New Global.System.Data.DataColumn("T_ME_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_KURZ)
            Me.columnID.ReadOnly = True
            Me.columnID_HAB_KOPF.AllowDBNull = False
            Me.columnID_LOS_KOPF.ReadOnly = True
            Me.columnT_HOLZSORTE_KURZ.MaxLength = 10
            Me.columnT_HOLZART_KURZ.MaxLength = 10
            Me.columnT_GKL_KURZ.MaxLength = 10
            Me.columnT_STKL_KURZ.MaxLength = 10
            Me.columnSUM_MENGE.ReadOnly = True
            Me.columnT_ME_KURZ.MaxLength = 10
            Me.Locale = New Global.System.Globalization.CultureInfo("de")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Newudp_REP_HAB_GROUP_SELRow() As udp_REP_HAB_GROUP_SELRow
            Return CType(Me.NewRow, udp_REP_HAB_GROUP_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New udp_REP_HAB_GROUP_SELRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(udp_REP_HAB_GROUP_SELRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent udp_REP_HAB_GROUP_SELRowChanged(Me, New udp_REP_HAB_GROUP_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_GROUP_SELRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent udp_REP_HAB_GROUP_SELRowChanging(Me, New udp_REP_HAB_GROUP_SELRowChangeEvent(CType(e.Row, udp_REP_HAB_GROUP_SELRow), e.Action))
        End Sub

    End Class

End Class
