Option Strict Off
Option Explicit On

Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Partial Public Class udp_REP_HAB_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_KOPF_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnGUID = New Global.System.Data.DataColumn("GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUID)
            Me.columnID_ACL = New Global.System.Data.DataColumn("ID_ACL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_ACL)
            Me.columnACLKURZ = New Global.System.Data.DataColumn("ACLKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLKURZ)
            Me.columnACLLANG = New Global.System.Data.DataColumn("ACLLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACLLANG)
            Me.columnUSERSKURZ = New Global.System.Data.DataColumn("USERSKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERSKURZ)
            Me.columnUSERS_ANDKURZ = New Global.System.Data.DataColumn("USERS_ANDKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_ANDKURZ)
            Me.columnDATUM = New Global.System.Data.DataColumn("DATUM", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM)
            Me.columnDATUM_ANDERUNG = New Global.System.Data.DataColumn("DATUM_ANDERUNG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_ANDERUNG)
            Me.columnNAME = New Global.System.Data.DataColumn("NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnID_USERS = New Global.System.Data.DataColumn("ID_USERS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS)
            Me.columnID_USERS_ANDERUNG = New Global.System.Data.DataColumn("ID_USERS_ANDERUNG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_USERS_ANDERUNG)
            Me.columnHK_DEF_DATUM_FREIG = New Global.System.Data.DataColumn("HK_DEF_DATUM_FREIG", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_DATUM_FREIG)
            Me.columnHK_DEF_ID_USERS_FREIG = New Global.System.Data.DataColumn("HK_DEF_ID_USERS_FREIG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_USERS_FREIG)
            Me.columnUSERS_FREIGKURZ = New Global.System.Data.DataColumn("USERS_FREIGKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_FREIGKURZ)
            Me.columnHK_DEF_DATUM_GESP = New Global.System.Data.DataColumn("HK_DEF_DATUM_GESP", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_DATUM_GESP)
            Me.columnHK_DEF_ID_USERS_GESP = New Global.System.Data.DataColumn("HK_DEF_ID_USERS_GESP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_USERS_GESP)
            Me.columnUSERS_GESPKURZ = New Global.System.Data.DataColumn("USERS_GESPKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERS_GESPKURZ)
            Me.columnDATUM_DU = New Global.System.Data.DataColumn("DATUM_DU", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_DU)
            Me.columnDATUM_HAB = New Global.System.Data.DataColumn("DATUM_HAB", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATUM_HAB)
            Me.columnID_T_FWJ = New Global.System.Data.DataColumn("ID_T_FWJ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_T_FWJ)
            Me.columnT_FWJKURZ = New Global.System.Data.DataColumn("T_FWJKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_FWJKURZ)
            Me.columnT_FWJLANG = New Global.System.Data.DataColumn("T_FWJLANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_FWJLANG)
            Me.columnBEMERKUNG_INTERN = New Global.System.Data.DataColumn("BEMERKUNG_INTERN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEMERKUNG_INTERN)
            Me.columnID1 = New Global.System.Data.DataColumn("ID1", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID1)
            Me.columnHK_DEF_ID_ADR_WB = New Global.System.Data.DataColumn("HK_DEF_ID_ADR_WB", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_ADR_WB)
            Me.columnADRNUMMER = New Global.System.Data.DataColumn("ADRNUMMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRNUMMER)
            Me.columnADRKURZ = New Global.System.Data.DataColumn("ADRKURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRKURZ)
            Me.columnHK_DEF_BEMERKUNG = New Global.System.Data.DataColumn("HK_DEF_BEMERKUNG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_BEMERKUNG)
            Me.columnHK_DEF_ID_T_ZUGANGSART = New Global.System.Data.DataColumn("HK_DEF_ID_T_ZUGANGSART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_T_ZUGANGSART)
            Me.columnT_ZUGANGSART_KURZ = New Global.System.Data.DataColumn("T_ZUGANGSART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZUGANGSART_KURZ)
            Me.columnT_ZUGANGSART_LANG = New Global.System.Data.DataColumn("T_ZUGANGSART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ZUGANGSART_LANG)
            Me.columnHK_DEF_ID_T_LIEFERART_VK = New Global.System.Data.DataColumn("HK_DEF_ID_T_LIEFERART_VK", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_T_LIEFERART_VK)
            Me.columnT_LIEFERART_VK_KURZ = New Global.System.Data.DataColumn("T_LIEFERART_VK_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_VK_KURZ)
            Me.columnT_LIEFERART_VK_LANG = New Global.System.Data.DataColumn("T_LIEFERART_VK_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_VK_LANG)
            Me.columnHK_DEF_ID_T_LIEFERART_EK = New Global.System.Data.DataColumn("HK_DEF_ID_T_LIEFERART_EK", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_T_LIEFERART_EK)
            Me.columnT_LIEFERART_EK_KURZ = New Global.System.Data.DataColumn("T_LIEFERART_EK_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_EK_KURZ)
            Me.columnT_LIEFERART_EK_LANG = New Global.System.Data.DataColumn("T_LIEFERART_EK_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_LIEFERART_EK_LANG)
            Me.columnHK_DEF_ID_T_EINSCHLAGSART = New Global.System.Data.DataColumn("HK_DEF_ID_T_EINSCHLAGSART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_T_EINSCHLAGSART)
            Me.columnT_EINSCHLAGSART_KURZ = New Global.System.Data.DataColumn("T_EINSCHLAGSART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_EINSCHLAGSART_KURZ)
            Me.columnT_EINSCHLAGSART_LANG = New Global.System.Data.DataColumn("T_EINSCHLAGSART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_EINSCHLAGSART_LANG)
            Me.columnHK_DEF_ID_T_RUECKEART = New Global.System.Data.DataColumn("HK_DEF_ID_T_RUECKEART", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_T_RUECKEART)
            Me.columnT_RUECKEART_KURZ = New Global.System.Data.DataColumn("T_RUECKEART_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RUECKEART_KURZ)
            Me.columnT_RUECKEART_LANG = New Global.System.Data.DataColumn("T_RUECKEART_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_RUECKEART_LANG)
            Me.columnHK_DEF_ID_T_ABFUHR = New Global.System.Data.DataColumn("HK_DEF_ID_T_ABFUHR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_T_ABFUHR)
            Me.columnT_ABFUHR_KURZ = New Global.System.Data.DataColumn("T_ABFUHR_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ABFUHR_KURZ)
            Me.columnT_ABFUHR_LANG = New Global.System.Data.DataColumn("T_ABFUHR_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_ABFUHR_LANG)
            Me.columnHK_DEF_LAGERORT = New Global.System.Data.DataColumn("HK_DEF_LAGERORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_LAGERORT)
            Me.columnHK_DEF_ID_T_PROJEKT = New Global.System.Data.DataColumn("HK_DEF_ID_T_PROJEKT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_T_PROJEKT)
            Me.columnT_PROJEKT_KURZ = New Global.System.Data.DataColumn("T_PROJEKT_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_PROJEKT_KURZ)
            Me.columnT_PROJEKT_LANG = New Global.System.Data.DataColumn("T_PROJEKT_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_PROJEKT_LANG)
            Me.columnHK_DEF_ID_T_OBJEKT = New Global.System.Data.DataColumn("HK_DEF_ID_T_OBJEKT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHK_DEF_ID_T_OBJEKT)
            Me.columnT_OBJEKT_KURZ = New Global.System.Data.DataColumn("T_OBJEKT_KURZ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_OBJEKT_KURZ)
            Me.columnT_OBJEKT_LANG = New Global.System.Data.DataColumn("T_OBJEKT_LANG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_OBJEKT_LANG)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnACLKURZ.MaxLength = 50
            Me.columnACLLANG.MaxLength = 100
            Me.columnUSERSKURZ.MaxLength = 50
            Me.columnUSERS_ANDKURZ.MaxLength = 50
            Me.columnNAME.MaxLength = 70
            Me.columnUSERS_FREIGKURZ.MaxLength = 50
            Me.columnUSERS_GESPKURZ.MaxLength = 50
            Me.columnT_FWJKURZ.MaxLength = 10
            Me.columnT_FWJLANG.MaxLength = 40
            Me.columnBEMERKUNG_INTERN.MaxLength = 2000
            Me.columnID1.AutoIncrement = true
            Me.columnID1.AutoIncrementSeed = -1
            Me.columnID1.AutoIncrementStep = -1
            Me.columnID1.ReadOnly = true
            Me.columnADRNUMMER.MaxLength = 12
            Me.columnADRKURZ.MaxLength = 50
            Me.columnHK_DEF_BEMERKUNG.MaxLength = 2000
            Me.columnT_ZUGANGSART_KURZ.MaxLength = 10
            Me.columnT_ZUGANGSART_LANG.MaxLength = 40
            Me.columnT_LIEFERART_VK_KURZ.MaxLength = 10
            Me.columnT_LIEFERART_VK_LANG.MaxLength = 40
            Me.columnT_LIEFERART_EK_KURZ.MaxLength = 10
            Me.columnT_LIEFERART_EK_LANG.MaxLength = 40
            Me.columnT_EINSCHLAGSART_KURZ.MaxLength = 10
            Me.columnT_EINSCHLAGSART_LANG.MaxLength = 40
            Me.columnT_RUECKEART_KURZ.MaxLength = 10
            Me.columnT_RUECKEART_LANG.MaxLength = 40
            Me.columnT_ABFUHR_KURZ.MaxLength = 10
            Me.columnT_ABFUHR_LANG.MaxLength = 40
            Me.columnHK_DEF_LAGERORT.MaxLength = 50
            Me.columnT_PROJEKT_KURZ.MaxLength = 10
            Me.columnT_PROJEKT_LANG.MaxLength = 40
            Me.columnT_OBJEKT_KURZ.MaxLength = 10
            Me.columnT_OBJEKT_LANG.MaxLength = 40
            Me.Locale = New Global.System.Globalization.CultureInfo("de")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newudp_REP_HAB_KOPF_SELRow() As udp_REP_HAB_KOPF_SELRow
            Return CType(Me.NewRow,udp_REP_HAB_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New udp_REP_HAB_KOPF_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(udp_REP_HAB_KOPF_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.udp_REP_HAB_KOPF_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent udp_REP_HAB_KOPF_SELRowChanged(Me, New udp_REP_HAB_KOPF_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.udp_REP_HAB_KOPF_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent udp_REP_HAB_KOPF_SELRowChanging(Me, New udp_REP_HAB_KOPF_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.udp_REP_HAB_KOPF_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent udp_REP_HAB_KOPF_SELRowDeleted(Me, New udp_REP_HAB_KOPF_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.udp_REP_HAB_KOPF_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent udp_REP_HAB_KOPF_SELRowDeleting(Me, New udp_REP_HAB_KOPF_SELRowChangeEvent(CType(e.Row,udp_REP_HAB_KOPF_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removeudp_REP_HAB_KOPF_SELRow(ByVal row As udp_REP_HAB_KOPF_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
            attribute2.FixedValue = "udp_REP_HAB_KOPF_SELDataTable"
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
    Partial Public Class udp_REP_HAB_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG As Global.System.Data.DataColumn
        
        Private columnID_HAB_KOPF As Global.System.Data.DataColumn
        
        Private columnID_T_HABART As Global.System.Data.DataColumn
        
        Private columnT_HABART_KURZ As Global.System.Data.DataColumn
        
        Private columnT_HABART_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_ERFASSUNGSART As Global.System.Data.DataColumn
        
        Private columnT_ERFASUNG_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ERFASUNG_LANG As Global.System.Data.DataColumn
        
        Private columnEINZELSTAMM_CALC As Global.System.Data.DataColumn
        
        Private columnID_LOS_KOPF As Global.System.Data.DataColumn
        
        Private columnHAB_LK_LOSNR As Global.System.Data.DataColumn
        
        Private columnID_POLTER As Global.System.Data.DataColumn
        
        Private columnPOLTER_NUMMER As Global.System.Data.DataColumn
        
        Private columnNUMMER As Global.System.Data.DataColumn
        
        Private columnID_T_FARBE As Global.System.Data.DataColumn
        
        Private columnT_FARBE_KURZ As Global.System.Data.DataColumn
        
        Private columnT_FARBE_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_KLST As Global.System.Data.DataColumn
        
        Private columnT_KLST_KURZ As Global.System.Data.DataColumn
        
        Private columnT_KLST_LANG As Global.System.Data.DataColumn
        
        Private columnIST_KSTUCK As Global.System.Data.DataColumn
        
        Private columnIST_FSTUCK As Global.System.Data.DataColumn
        
        Private columnID_T_HOLZART As Global.System.Data.DataColumn
        
        Private columnT_HOLZART_KURZ As Global.System.Data.DataColumn
        
        Private columnT_HOLZART_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_HOLZSORTE As Global.System.Data.DataColumn
        
        Private columnT_HOLZSORTE_KURZ As Global.System.Data.DataColumn
        
        Private columnT_HOLZSORTE_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_GKL As Global.System.Data.DataColumn
        
        Private columnT_GKL_KURZ As Global.System.Data.DataColumn
        
        Private columnT_GKL_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_STKL As Global.System.Data.DataColumn
        
        Private columnT_STKL_KURZ As Global.System.Data.DataColumn
        
        Private columnT_STKL_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RINDENKENNZ As Global.System.Data.DataColumn
        
        Private columnT_RINDENKENNZ_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RINDENKENNZ_LANG As Global.System.Data.DataColumn
        
        Private columnRINDE_WERT As Global.System.Data.DataColumn
        
        Private columnRINDE_PROZENT As Global.System.Data.DataColumn
        
        Private columnRINDE_PROZENT_GRID As Global.System.Data.DataColumn
        
        Private columnLAENGE As Global.System.Data.DataColumn
        
        Private columnDM As Global.System.Data.DataColumn
        
        Private columnSTK As Global.System.Data.DataColumn
        
        Private columnTROCKEN As Global.System.Data.DataColumn
        
        Private columnWASSERGEHALT As Global.System.Data.DataColumn
        
        Private columnZOPFDURCHMESSER As Global.System.Data.DataColumn
        
        Private columnMENGE As Global.System.Data.DataColumn
        
        Private columnID_T_ME As Global.System.Data.DataColumn
        
        Private columnT_ME_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ME_LANG As Global.System.Data.DataColumn
        
        Private columnUFAKT As Global.System.Data.DataColumn
        
        Private columnKUBATUR As Global.System.Data.DataColumn
        
        Private columnID_T_NA As Global.System.Data.DataColumn
        
        Private columnT_NA_KURZ As Global.System.Data.DataColumn
        
        Private columnT_NA_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_KALAMITAET As Global.System.Data.DataColumn
        
        Private columnT_KALAMITAET_KURZ As Global.System.Data.DataColumn
        
        Private columnT_KALAMITAET_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_QUASATOR As Global.System.Data.DataColumn
        
        Private columnT_QUASATOR_LANG As Global.System.Data.DataColumn
        
        Private columnID_ACL As Global.System.Data.DataColumn
        
        Private columnACL_KURZ As Global.System.Data.DataColumn
        
        Private columnACL_LANG As Global.System.Data.DataColumn
        
        Private columnID_USERS As Global.System.Data.DataColumn
        
        Private columnUSERS_KURZ As Global.System.Data.DataColumn
        
        Private columnID_USERS_ANDERUNG As Global.System.Data.DataColumn
        
        Private columnUSERS_AND_KURZ As Global.System.Data.DataColumn
        
        Private columnDATUM As Global.System.Data.DataColumn
        
        Private columnDATUM_ANDERUNG As Global.System.Data.DataColumn
        
        Private columnID_KAUFNR As Global.System.Data.DataColumn
        
        Private columnNR_WERK As Global.System.Data.DataColumn
        
        Private columnMENGE_RM As Global.System.Data.DataColumn
        
        Private columnMENGE_ATTO As Global.System.Data.DataColumn
        
        Private columnMENGE_SRM As Global.System.Data.DataColumn
        
        Private columnMENGE_MWH As Global.System.Data.DataColumn
        
        Private columnMENGE_LUTRO As Global.System.Data.DataColumn
        
        Private columnUFAKT_RM As Global.System.Data.DataColumn
        
        Private columnUFAKT_ATTO As Global.System.Data.DataColumn
        
        Private columnUFAKT_SRM As Global.System.Data.DataColumn
        
        Private columnUFAKT_MWH As Global.System.Data.DataColumn
        
        Private columnUFAKT_LUTRO As Global.System.Data.DataColumn
        
        Private columnMANUEL_RM_UFAKT As Global.System.Data.DataColumn
        
        Private columnMANUEL_ATTO_UFAKT As Global.System.Data.DataColumn
        
        Private columnMANUEL_SRM_UFAKT As Global.System.Data.DataColumn
        
        Private columnMANUEL_MWH_UFAKT As Global.System.Data.DataColumn
        
        Private columnMANUEL_LUTRO_UFAKT As Global.System.Data.DataColumn
        
        Private columnMANUEL_KUBATUR_UFAKT As Global.System.Data.DataColumn
        
        Private columnHAB_MANTEL_ID As Global.System.Data.DataColumn
        
        Private columnID_HAB_KLST As Global.System.Data.DataColumn
        
        Private columnIMPORTIEREN As Global.System.Data.DataColumn
        
        Private columnTYP As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "udp_REP_HAB_SEL"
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
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event udp_REP_HAB_SELRowChanging As udp_REP_HAB_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event udp_REP_HAB_SELRowChanged As udp_REP_HAB_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event udp_REP_HAB_SELRowDeleting As udp_REP_HAB_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event udp_REP_HAB_SELRowDeleted As udp_REP_HAB_SELRowChangeEventHandler
        
    End Class
    
End Class
