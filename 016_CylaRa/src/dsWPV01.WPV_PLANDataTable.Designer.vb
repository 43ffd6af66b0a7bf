Partial Public Class dsWPV01
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class WPV_PLANDataTable
        Inherits Global.System.Data.TypedTableBase(Of WPV_PLANRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnID_WPV_KOPF As Global.System.Data.DataColumn
        
        Private columnID_T_QUASATOR As Global.System.Data.DataColumn
        
        Private columnID_T_GEMARKUNG As Global.System.Data.DataColumn
        
        Private columnORTSNAME As Global.System.Data.DataColumn
        
        Private columnBESCHREIBUNG As Global.System.Data.DataColumn
        
        Private columnID_T_MASSNAHME As Global.System.Data.DataColumn
        
        Private columnID_T_NA As Global.System.Data.DataColumn
        
        Private columnID_TSM_HAG_WPV As Global.System.Data.DataColumn
        
        Private columnID_TSM_HSG_WPV As Global.System.Data.DataColumn
        
        Private columnID_T_ME As Global.System.Data.DataColumn
        
        Private columnMENGE_PLAN As Global.System.Data.DataColumn
        
        Private columnAUSFUEHRUNG As Global.System.Data.DataColumn
        
        Private columnDATUM_ERLEDIGT As Global.System.Data.DataColumn
        
        Private columnT_MASSNAHME_LANG As Global.System.Data.DataColumn
        
        Private columnT_NA_KURZ As Global.System.Data.DataColumn
        
        Private columnTSM_HAG_WPV_KURZ As Global.System.Data.DataColumn
        
        Private columnTSM_HSG_WPV_KURZ As Global.System.Data.DataColumn
        
        Private columnMENGE_IST As Global.System.Data.DataColumn
        
        Private columnT_ME_KURZ As Global.System.Data.DataColumn
        
        Private columnMENGE_PLAN1 As Global.System.Data.DataColumn
        
        Private columnMENGE_IST1 As Global.System.Data.DataColumn
        
        Private columnERLEDIGT As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WPV_PLANRowDeleting As WPV_PLANRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WPV_PLANRowDeleted As WPV_PLANRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddWPV_PLANRow(ByVal row As WPV_PLANRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddWPV_PLANRow(ByVal parentWPV_KOPFRowByWPV_PLAN As WPV_KOPFRow, ByVal ID_T_QUASATOR As Integer, ByVal ID_T_GEMARKUNG As Integer, ByVal ORTSNAME As String, ByVal BESCHREIBUNG As String, ByVal ID_T_MASSNAHME As Integer, ByVal ID_T_NA As Integer, ByVal ID_TSM_HAG_WPV As Integer, ByVal ID_TSM_HSG_WPV As Integer, ByVal ID_T_ME As Integer, ByVal MENGE_PLAN As Decimal, ByVal AUSFUEHRUNG As String, ByVal DATUM_ERLEDIGT As Date, ByVal T_MASSNAHME_LANG As String, ByVal T_NA_KURZ As String, ByVal TSM_HAG_WPV_KURZ As String, ByVal TSM_HSG_WPV_KURZ As String, ByVal MENGE_IST As Decimal, ByVal T_ME_KURZ As String, ByVal MENGE_PLAN1 As Decimal, ByVal MENGE_IST1 As Decimal, ByVal ERLEDIGT As Integer) As WPV_PLANRow
            Dim rowWPV_PLANRow As WPV_PLANRow = CType(Me.NewRow,WPV_PLANRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, ID_T_QUASATOR, ID_T_GEMARKUNG, ORTSNAME, BESCHREIBUNG, ID_T_MASSNAHME, ID_T_NA, ID_TSM_HAG_WPV, ID_TSM_HSG_WPV, ID_T_ME, MENGE_PLAN, AUSFUEHRUNG, DATUM_ERLEDIGT, T_MASSNAHME_LANG, T_NA_KURZ, TSM_HAG_WPV_KURZ, TSM_HSG_WPV_KURZ, MENGE_IST, T_ME_KURZ, MENGE_PLAN1, MENGE_IST1, ERLEDIGT}
            If (Not (parentWPV_KOPFRowByWPV_PLAN) Is Nothing) Then
                columnValuesArray(1) = parentWPV_KOPFRowByWPV_PLAN(0)
            End If
            rowWPV_PLANRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowWPV_PLANRow)
            Return rowWPV_PLANRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As WPV_PLANRow
            Return CType(Me.Rows.Find(New Object() {ID}),WPV_PLANRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As WPV_PLANDataTable = CType(MyBase.Clone,WPV_PLANDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New WPV_PLANDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnID_WPV_KOPF = MyBase.Columns("ID_WPV_KOPF")
            Me.columnID_T_QUASATOR = MyBase.Columns("ID_T_QUASATOR")
            Me.columnID_T_GEMARKUNG = MyBase.Columns("ID_T_GEMARKUNG")
            Me.columnORTSNAME = MyBase.Columns("ORTSNAME")
            Me.columnBESCHREIBUNG = MyBase.Columns("BESCHREIBUNG")
            Me.columnID_T_MASSNAHME = MyBase.Columns("ID_T_MASSNAHME")
            Me.columnID_T_NA = MyBase.Columns("ID_T_NA")
            Me.columnID_TSM_HAG_WPV = MyBase.Columns("ID_TSM_HAG_WPV")
            Me.columnID_TSM_HSG_WPV = MyBase.Columns("ID_TSM_HSG_WPV")
            Me.columnID_T_ME = MyBase.Columns("ID_T_ME")
            Me.columnMENGE_PLAN = MyBase.Columns("MENGE_PLAN")
            Me.columnAUSFUEHRUNG = MyBase.Columns("AUSFUEHRUNG")
            Me.columnDATUM_ERLEDIGT = MyBase.Columns("DATUM_ERLEDIGT")
            Me.columnT_MASSNAHME_LANG = MyBase.Columns("T_MASSNAHME_LANG")
            Me.columnT_NA_KURZ = MyBase.Columns("T_NA_KURZ")
            Me.columnTSM_HAG_WPV_KURZ = MyBase.Columns("TSM_HAG_WPV_KURZ")
            Me.columnTSM_HSG_WPV_KURZ = MyBase.Columns("TSM_HSG_WPV_KURZ")
            Me.columnMENGE_IST = MyBase.Columns("MENGE_IST")
            Me.columnT_ME_KURZ = MyBase.Columns("T_ME_KURZ")
            Me.columnMENGE_PLAN1 = MyBase.Columns("MENGE_PLAN1")
            Me.columnMENGE_IST1 = MyBase.Columns("MENGE_IST1")
            Me.columnERLEDIGT = MyBase.Columns("ERLEDIGT")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnID_WPV_KOPF = New Global.System.Data.DataColumn("ID_WPV_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_WPV_KOPF)
            Me.columnID_T_QUASATOR = New Global.System.Data.DataColumn("ID_T_QUASATOR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_QUASATOR)
            Me.columnID_T_GEMARKUNG = New Global.System.Data.DataColumn("ID_T_GEMARKUNG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_GEMARKUNG)
            Me.columnORTSNAME = New Global.System.Data.DataColumn("ORTSNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORTSNAME)
            Me.columnBESCHREIBUNG = New Global.System.Data.DataColumn("BESCHREIBUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBESCHREIBUNG)
            Me.columnID_T_MASSNAHME = New Global.System.Data.DataColumn("ID_T_MASSNAHME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_MASSNAHME)
            Me.columnID_T_NA = New Global.System.Data.DataColumn("ID_T_NA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_NA)
            Me.columnID_TSM_HAG_WPV = New Global.System.Data.DataColumn("ID_TSM_HAG_WPV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_TSM_HAG_WPV)
            Me.columnID_TSM_HSG_WPV = New Global.System.Data.DataColumn("ID_TSM_HSG_WPV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_TSM_HSG_WPV)
            Me.columnID_T_ME = New Global.System.Data.DataColumn("ID_T_ME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_ME)
            Me.columnMENGE_PLAN = New Global.System.Data.DataColumn("MENGE_PLAN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_PLAN)
            Me.columnAUSFUEHRUNG = New Global.System.Data.DataColumn("AUSFUEHRUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAUSFUEHRUNG)
            Me.columnDATUM_ERLEDIGT = New Global.System.Data.DataColumn("DATUM_ERLEDIGT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ERLEDIGT)
            Me.columnT_MASSNAHME_LANG = New Global.System.Data.DataColumn("T_MASSNAHME_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_MASSNAHME_LANG)
            Me.columnT_NA_KURZ = New Global.System.Data.DataColumn("T_NA_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_NA_KURZ)
            Me.columnTSM_HAG_WPV_KURZ = New Global.System.Data.DataColumn("TSM_HAG_WPV_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSM_HAG_WPV_KURZ)
            Me.columnTSM_HSG_WPV_KURZ = New Global.System.Data.DataColumn("TSM_HSG_WPV_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSM_HSG_WPV_KURZ)
            Me.columnMENGE_IST = New Global.System.Data.DataColumn("MENGE_IST", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_IST)
            Me.columnT_ME_KURZ = New Global.System.Data.DataColumn("T_ME_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ME_KURZ)
            Me.columnMENGE_PLAN1 = New Global.System.Data.DataColumn("MENGE_PLAN1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_PLAN1)
            Me.columnMENGE_IST1 = New Global.System.Data.DataColumn("MENGE_IST1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENGE_IST1)
            Me.columnERLEDIGT = New Global.System.Data.DataColumn("ERLEDIGT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnERLEDIGT)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnID_WPV_KOPF.AllowDBNull = false
            Me.columnORTSNAME.MaxLength = 50
            Me.columnBESCHREIBUNG.MaxLength = 50
            Me.columnID_T_MASSNAHME.AllowDBNull = false
            Me.columnID_T_ME.AllowDBNull = false
            Me.columnMENGE_PLAN.AllowDBNull = false
            Me.columnAUSFUEHRUNG.MaxLength = 50
            Me.columnT_MASSNAHME_LANG.MaxLength = 40
            Me.columnT_NA_KURZ.MaxLength = 10
            Me.columnTSM_HAG_WPV_KURZ.MaxLength = 10
            Me.columnTSM_HSG_WPV_KURZ.MaxLength = 10
            Me.columnMENGE_IST.ReadOnly = true
            Me.columnT_ME_KURZ.MaxLength = 10
            Me.columnMENGE_PLAN1.AllowDBNull = false
            Me.columnMENGE_IST1.ReadOnly = true
            Me.columnERLEDIGT.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewWPV_PLANRow() As WPV_PLANRow
            Return CType(Me.NewRow,WPV_PLANRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New WPV_PLANRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(WPV_PLANRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.WPV_PLANRowChangedEvent) Is Nothing) Then
                RaiseEvent WPV_PLANRowChanged(Me, New WPV_PLANRowChangeEvent(CType(e.Row,WPV_PLANRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.WPV_PLANRowChangingEvent) Is Nothing) Then
                RaiseEvent WPV_PLANRowChanging(Me, New WPV_PLANRowChangeEvent(CType(e.Row,WPV_PLANRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.WPV_PLANRowDeletedEvent) Is Nothing) Then
                RaiseEvent WPV_PLANRowDeleted(Me, New WPV_PLANRowChangeEvent(CType(e.Row,WPV_PLANRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.WPV_PLANRowDeletingEvent) Is Nothing) Then
                RaiseEvent WPV_PLANRowDeleting(Me, New WPV_PLANRowChangeEvent(CType(e.Row,WPV_PLANRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveWPV_PLANRow(ByVal row As WPV_PLANRow)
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
            attribute2.FixedValue = "WPV_PLANDataTable"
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
    Partial Public Class T_GEMARKUNGRow
        Inherits Global.System.Data.DataRow
        
        Private tableT_GEMARKUNG As T_GEMARKUNGDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableT_GEMARKUNG = CType(Me.Table,T_GEMARKUNGDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableT_GEMARKUNG.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableT_GEMARKUNG.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GEMARKUNG() As String
            Get
                Return CType(Me(Me.tableT_GEMARKUNG.GEMARKUNGColumn),String)
            End Get
            Set
                Me(Me.tableT_GEMARKUNG.GEMARKUNGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FLURSTUECK() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_GEMARKUNG.FLURSTUECKColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FLURSTUECK' in table 'T_GEMARKUNG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_GEMARKUNG.FLURSTUECKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GEMEINDE() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_GEMARKUNG.GEMEINDEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GEMEINDE' in table 'T_GEMARKUNG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_GEMARKUNG.GEMEINDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ORTSNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableT_GEMARKUNG.ORTSNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ORTSNAME' in table 'T_GEMARKUNG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_GEMARKUNG.ORTSNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property HEKTAR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableT_GEMARKUNG.HEKTARColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HEKTAR' in table 'T_GEMARKUNG' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableT_GEMARKUNG.HEKTARColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WPV_KOPF_ID() As Integer
            Get
                Return CType(Me(Me.tableT_GEMARKUNG.WPV_KOPF_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableT_GEMARKUNG.WPV_KOPF_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WPV_KOPFRow() As WPV_KOPFRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("T_GEMARKUNG")),WPV_KOPFRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("T_GEMARKUNG"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFLURSTUECKNull() As Boolean
            Return Me.IsNull(Me.tableT_GEMARKUNG.FLURSTUECKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFLURSTUECKNull()
            Me(Me.tableT_GEMARKUNG.FLURSTUECKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGEMEINDENull() As Boolean
            Return Me.IsNull(Me.tableT_GEMARKUNG.GEMEINDEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGEMEINDENull()
            Me(Me.tableT_GEMARKUNG.GEMEINDEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsORTSNAMENull() As Boolean
            Return Me.IsNull(Me.tableT_GEMARKUNG.ORTSNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetORTSNAMENull()
            Me(Me.tableT_GEMARKUNG.ORTSNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsHEKTARNull() As Boolean
            Return Me.IsNull(Me.tableT_GEMARKUNG.HEKTARColumn)
        End Function
        
    End Class
    
End Class
