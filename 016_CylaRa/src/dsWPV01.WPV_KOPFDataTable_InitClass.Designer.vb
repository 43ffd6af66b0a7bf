Option Strict Off
Option Explicit On

Partial Public Class dsWPV01
    Inherits Global.System.Data.DataSet
    
    Partial Public Class WPV_KOPFDataTable
        Inherits Global.System.Data.TypedTableBase(Of WPV_KOPFRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function FindByID(ByVal ID As Integer) As WPV_KOPFRow
            Return CType(Me.Rows.Find(New Object() {ID}),WPV_KOPFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As WPV_KOPFDataTable = CType(MyBase.Clone,WPV_KOPFDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New WPV_KOPFDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_ADR = MyBase.Columns("ID_ADR")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnID_T_FWJ = MyBase.Columns("ID_T_FWJ")
            Me.columnADR_ACL_VORNAME = MyBase.Columns("ADR_ACL_VORNAME")
            Me.columnADR_ACL_NAME = MyBase.Columns("ADR_ACL_NAME")
            Me.columnADR_ACL_STRASSE = MyBase.Columns("ADR_ACL_STRASSE")
            Me.columnADR_ACL_PLZ = MyBase.Columns("ADR_ACL_PLZ")
            Me.columnADR_ACL_ORT = MyBase.Columns("ADR_ACL_ORT")
            Me.columnADR_ACL_TELEFON = MyBase.Columns("ADR_ACL_TELEFON")
            Me.columnADR_ACL_EMAIL = MyBase.Columns("ADR_ACL_EMAIL")
            Me.columnT_FWJ_KURZ = MyBase.Columns("T_FWJ_KURZ")
            Me.columnADR_VORNAME = MyBase.Columns("ADR_VORNAME")
            Me.columnADR_NAME = MyBase.Columns("ADR_NAME")
            Me.columnADR_STRASSE = MyBase.Columns("ADR_STRASSE")
            Me.columnADR_PLZ = MyBase.Columns("ADR_PLZ")
            Me.columnADR_ORT = MyBase.Columns("ADR_ORT")
            Me.columnID_ACL = MyBase.Columns("ID_ACL")
            Me.columnADR_ACL_LOGO = MyBase.Columns("ADR_ACL_LOGO")
            Me.columnBEMERKUNG = MyBase.Columns("BEMERKUNG")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_ADR = New Global.System.Data.DataColumn("ID_ADR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ADR)
            Me.columnNUMMER = New Global.System.Data.DataColumn("NUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMMER)
            Me.columnID_T_FWJ = New Global.System.Data.DataColumn("ID_T_FWJ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_FWJ)
            Me.columnADR_ACL_VORNAME = New Global.System.Data.DataColumn("ADR_ACL_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ACL_VORNAME)
            Me.columnADR_ACL_NAME = New Global.System.Data.DataColumn("ADR_ACL_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ACL_NAME)
            Me.columnADR_ACL_STRASSE = New Global.System.Data.DataColumn("ADR_ACL_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ACL_STRASSE)
            Me.columnADR_ACL_PLZ = New Global.System.Data.DataColumn("ADR_ACL_PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ACL_PLZ)
            Me.columnADR_ACL_ORT = New Global.System.Data.DataColumn("ADR_ACL_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ACL_ORT)
            Me.columnADR_ACL_TELEFON = New Global.System.Data.DataColumn("ADR_ACL_TELEFON", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ACL_TELEFON)
            Me.columnADR_ACL_EMAIL = New Global.System.Data.DataColumn("ADR_ACL_EMAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ACL_EMAIL)
            Me.columnT_FWJ_KURZ = New Global.System.Data.DataColumn("T_FWJ_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_FWJ_KURZ)
            Me.columnADR_VORNAME = New Global.System.Data.DataColumn("ADR_VORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_VORNAME)
            Me.columnADR_NAME = New Global.System.Data.DataColumn("ADR_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_NAME)
            Me.columnADR_STRASSE = New Global.System.Data.DataColumn("ADR_STRASSE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_STRASSE)
            Me.columnADR_PLZ = New Global.System.Data.DataColumn("ADR_PLZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_PLZ)
            Me.columnADR_ORT = New Global.System.Data.DataColumn("ADR_ORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ORT)
            Me.columnID_ACL = New Global.System.Data.DataColumn("ID_ACL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL)
            Me.columnADR_ACL_LOGO = New Global.System.Data.DataColumn("ADR_ACL_LOGO", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADR_ACL_LOGO)
            Me.columnBEMERKUNG = New Global.System.Data.DataColumn("BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnID_ADR.AllowDBNull = false
            Me.columnNUMMER.AllowDBNull = false
            Me.columnNUMMER.MaxLength = 10
            Me.columnID_T_FWJ.AllowDBNull = false
            Me.columnADR_ACL_VORNAME.MaxLength = 70
            Me.columnADR_ACL_NAME.MaxLength = 70
            Me.columnADR_ACL_STRASSE.MaxLength = 70
            Me.columnADR_ACL_PLZ.MaxLength = 10
            Me.columnADR_ACL_ORT.MaxLength = 70
            Me.columnADR_ACL_TELEFON.MaxLength = 50
            Me.columnADR_ACL_EMAIL.MaxLength = 70
            Me.columnT_FWJ_KURZ.MaxLength = 10
            Me.columnADR_VORNAME.MaxLength = 70
            Me.columnADR_NAME.MaxLength = 70
            Me.columnADR_STRASSE.MaxLength = 70
            Me.columnADR_PLZ.MaxLength = 10
            Me.columnADR_ORT.MaxLength = 70
            Me.columnID_ACL.AllowDBNull = false
            Me.columnBEMERKUNG.MaxLength = 200
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewWPV_KOPFRow() As WPV_KOPFRow
            Return CType(Me.NewRow,WPV_KOPFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New WPV_KOPFRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(WPV_KOPFRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.WPV_KOPFRowChangedEvent) Is Nothing) Then
                RaiseEvent WPV_KOPFRowChanged(Me, New WPV_KOPFRowChangeEvent(CType(e.Row,WPV_KOPFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.WPV_KOPFRowChangingEvent) Is Nothing) Then
                RaiseEvent WPV_KOPFRowChanging(Me, New WPV_KOPFRowChangeEvent(CType(e.Row,WPV_KOPFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.WPV_KOPFRowDeletedEvent) Is Nothing) Then
                RaiseEvent WPV_KOPFRowDeleted(Me, New WPV_KOPFRowChangeEvent(CType(e.Row,WPV_KOPFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.WPV_KOPFRowDeletingEvent) Is Nothing) Then
                RaiseEvent WPV_KOPFRowDeleting(Me, New WPV_KOPFRowChangeEvent(CType(e.Row,WPV_KOPFRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveWPV_KOPFRow(ByVal row As WPV_KOPFRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsWPV01 = New dsWPV01()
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
            attribute2.FixedValue = "WPV_KOPFDataTable"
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
    Partial Public Class WPV_NACHWEISDataTable
        Inherits Global.System.Data.TypedTableBase(Of WPV_NACHWEISRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_WPV_KOPF As Global.System.Data.DataColumn
        
        Private columnDATUM_RECH As Global.System.Data.DataColumn
        
        Private columnNUMMER_RECH As Global.System.Data.DataColumn
        
        Private columnDATUM_LEIST As Global.System.Data.DataColumn
        
        Private columnID_T_QUASATOR As Global.System.Data.DataColumn
        
        Private columnID_T_GEMARKUNG As Global.System.Data.DataColumn
        
        Private columnID_T_MASSNAHME As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG As Global.System.Data.DataColumn
        
        Private columnEINNAHMEN As Global.System.Data.DataColumn
        
        Private columnAUSGABEN As Global.System.Data.DataColumn
        
        Private columnT_MASSNAHME_LANG As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "WPV_NACHWEIS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ID_WPV_KOPFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_WPV_KOPF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DATUM_RECHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_RECH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NUMMER_RECHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMMER_RECH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DATUM_LEISTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_LEIST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ID_T_QUASATORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_QUASATOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ID_T_GEMARKUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_GEMARKUNG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ID_T_MASSNAHMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_MASSNAHME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BEMERKUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBEMERKUNG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EINNAHMENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEINNAHMEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AUSGABENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAUSGABEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property T_MASSNAHME_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_MASSNAHME_LANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As WPV_NACHWEISRow
            Get
                Return CType(Me.Rows(index),WPV_NACHWEISRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WPV_NACHWEISRowChanging As WPV_NACHWEISRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WPV_NACHWEISRowChanged As WPV_NACHWEISRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WPV_NACHWEISRowDeleting As WPV_NACHWEISRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WPV_NACHWEISRowDeleted As WPV_NACHWEISRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub AddWPV_NACHWEISRow(ByVal row As WPV_NACHWEISRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
