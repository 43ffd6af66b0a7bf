Option Strict Off
Option Explicit On

Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    Partial Public Class midetor_REP_ADR_Mandant_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_ADR_Mandant_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Newwfp_REP_ADR_Mandant_SELRow() As midetor_REP_ADR_Mandant_SELRow
            Return CType(Me.NewRow,midetor_REP_ADR_Mandant_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New midetor_REP_ADR_Mandant_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(midetor_REP_ADR_Mandant_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.midetor_REP_ADR_Mandant_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_Mandant_SELRowChanged(Me, New midetor_REP_ADR_Mandant_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_Mandant_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.midetor_REP_ADR_Mandant_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_Mandant_SELRowChanging(Me, New midetor_REP_ADR_Mandant_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_Mandant_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.midetor_REP_ADR_Mandant_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_Mandant_SELRowDeleted(Me, New midetor_REP_ADR_Mandant_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_Mandant_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.midetor_REP_ADR_Mandant_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent midetor_REP_ADR_Mandant_SELRowDeleting(Me, New midetor_REP_ADR_Mandant_SELRowChangeEvent(CType(e.Row,midetor_REP_ADR_Mandant_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Removewfp_REP_ADR_Mandant_SELRow(ByVal row As midetor_REP_ADR_Mandant_SELRow)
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
            attribute2.FixedValue = "midetor_REP_ADR_Mandant_SELDataTable"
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
    Partial Public Class midetor_REP_ADR_Kunde_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of midetor_REP_ADR_Kunde_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnGUID As Global.System.Data.DataColumn
        
        Private columnNUMMER As Global.System.Data.DataColumn
        
        Private columnID_ACL As Global.System.Data.DataColumn
        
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
        
        Private columnSTRASSE As Global.System.Data.DataColumn
        
        Private columnPLZ As Global.System.Data.DataColumn
        
        Private columnORT As Global.System.Data.DataColumn
        
        Private columnID_T_NATIONEN As Global.System.Data.DataColumn
        
        Private columnT_NATIONENKURZ_NATIO As Global.System.Data.DataColumn
        
        Private columnT_NATIONENLANG As Global.System.Data.DataColumn
        
        Private columnID_T_BUNDESLAND As Global.System.Data.DataColumn
        
        Private columnT_BUNDESLANDKURZ As Global.System.Data.DataColumn
        
        Private columnT_BUNDESLANDLANG As Global.System.Data.DataColumn
        
        Private columnID_T_LANDKREIS As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISNUMMER As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISLANG As Global.System.Data.DataColumn
        
        Private columnSTRASSE_LI As Global.System.Data.DataColumn
        
        Private columnPLZ_LI As Global.System.Data.DataColumn
        
        Private columnORT_LI As Global.System.Data.DataColumn
        
        Private columnID_T_NATIONEN_LI As Global.System.Data.DataColumn
        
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
        
        Private columnKONTO_DEBITORLANG As Global.System.Data.DataColumn
        
        Private columnID_KONTO_KREDITOR As Global.System.Data.DataColumn
        
        Private columnKONTO_KREDITORNUMMER As Global.System.Data.DataColumn
        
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
        
        Private columnADRESSE As Global.System.Data.DataColumn
        
        Private columnFULL_ADR As Global.System.Data.DataColumn
        
        Private columnACL As Global.System.Data.DataColumn
        
        Private columnT_NATIONENKURZ_INTER As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISKURZ As Global.System.Data.DataColumn
        
        Private columnT_NATIONEN_LIKURZ_INTER As Global.System.Data.DataColumn
        
        Private columnKONTO_DEBITORKURZ As Global.System.Data.DataColumn
        
        Private columnKONTO_KREDITORKURZ As Global.System.Data.DataColumn
        
        Private columnORTTEIL As Global.System.Data.DataColumn
        
        Private columnUID_NUMMER As Global.System.Data.DataColumn
        
        Private columnIBAN As Global.System.Data.DataColumn
        
        Private columnBIC As Global.System.Data.DataColumn
        
        Private columnBANK_LANG As Global.System.Data.DataColumn
        
        Private columnBANK_KURZ As Global.System.Data.DataColumn
        
        Private columnSTEUERNUMMER As Global.System.Data.DataColumn
        
        Private columnBANK_KONTO As Global.System.Data.DataColumn
        
        Private columnBANK_NUMMER As Global.System.Data.DataColumn
        
        Private columnRTF_BERICHTINFO As Global.System.Data.DataColumn
        
        Private columnAKADEMISCHER_TITEL As Global.System.Data.DataColumn
        
        Private columnNAMENSZUSATZ As Global.System.Data.DataColumn
        
        Private columnRECHNUNG_EMAIL As Global.System.Data.DataColumn
        
        Private columnTECH_EMAIL As Global.System.Data.DataColumn
        
        Private columnID_T_KAT_PREISE As Global.System.Data.DataColumn
        
        Private columnT_KAT_PREISE_KURZ As Global.System.Data.DataColumn
        
        Private columnT_KAT_PREISE_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_MWST As Global.System.Data.DataColumn
        
        Private columnT_MWST_KURZ As Global.System.Data.DataColumn
        
        Private columnT_MWST_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_ZAHLART_AUSGANGSRECH As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_AUSGANGSRECH_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_AUSGANGSRECH_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_ZAHLART_EINGANGSRECH As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_EINGANGSRECH_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_EINGANGSRECH_LANG As Global.System.Data.DataColumn
        
        Private columnIST_LOGISTIKKOORDINATOR As Global.System.Data.DataColumn
        
        Private columnIST_ANLIEFERBESTAETIGUNG As Global.System.Data.DataColumn
        
        Private columnFREIDATUM1 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM2 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM3 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM4 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM5 As Global.System.Data.DataColumn
        
        Private columnFREITEXT1 As Global.System.Data.DataColumn
        
        Private columnFREITEXT2 As Global.System.Data.DataColumn
        
        Private columnFREITEXT3 As Global.System.Data.DataColumn
        
        Private columnFREITEXT4 As Global.System.Data.DataColumn
        
        Private columnFREITEXT5 As Global.System.Data.DataColumn
        
        Private columnFREINUM1 As Global.System.Data.DataColumn
        
        Private columnFREINUM2 As Global.System.Data.DataColumn
        
        Private columnFREINUM3 As Global.System.Data.DataColumn
        
        Private columnFREINUM4 As Global.System.Data.DataColumn
        
        Private columnFREINUM5 As Global.System.Data.DataColumn
        
        Private columnFREINUM6 As Global.System.Data.DataColumn
        
        Private columnFREINUM7 As Global.System.Data.DataColumn
        
        Private columnFREINUM8 As Global.System.Data.DataColumn
        
        Private columnFREINUM9 As Global.System.Data.DataColumn
        
        Private columnFREINUM10 As Global.System.Data.DataColumn
        
        Private columnFREIBIT1 As Global.System.Data.DataColumn
        
        Private columnFREIBIT2 As Global.System.Data.DataColumn
        
        Private columnFREIBIT3 As Global.System.Data.DataColumn
        
        Private columnFREIBIT4 As Global.System.Data.DataColumn
        
        Private columnFREIBIT5 As Global.System.Data.DataColumn
        
        Private columnFREITEXT6 As Global.System.Data.DataColumn
        
        Private columnFREITEXT7 As Global.System.Data.DataColumn
        
        Private columnFREITEXT8 As Global.System.Data.DataColumn
        
        Private columnFREITEXT9 As Global.System.Data.DataColumn
        
        Private columnFREITEXT10 As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE1 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE2 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE3 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE4 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE5 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_LANG As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event midetor_REP_ADR_Kunde_SELRowChanging As midetor_REP_ADR_Kunde_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event midetor_REP_ADR_Kunde_SELRowChanged As midetor_REP_ADR_Kunde_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event midetor_REP_ADR_Kunde_SELRowDeleting As midetor_REP_ADR_Kunde_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event midetor_REP_ADR_Kunde_SELRowDeleted As midetor_REP_ADR_Kunde_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "midetor_REP_ADR_Kunde_SEL"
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_ACLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACLKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACLLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_ACL_ORGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL_ORG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACL_ORGKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL_ORGKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACL_ORGLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL_ORGLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property USERSKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERSKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property USERS_ANDKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_ANDKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DATUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DATUM_ANDERUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_ANDERUNG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UNZULASSIGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNZULASSIG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MATCHCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMATCHCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property KURZBEZEICHNUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKURZBEZEICHNUNG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FIRMAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIRMA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ANREDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANREDE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VORNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVORNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property STRASSEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTRASSE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PLZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_T_NATIONENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_NATIONEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_NATIONENKURZ_NATIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_NATIONENKURZ_NATIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_NATIONENLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_NATIONENLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_T_BUNDESLANDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_BUNDESLAND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_BUNDESLANDKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_BUNDESLANDKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_BUNDESLANDLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_BUNDESLANDLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_T_LANDKREISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_LANDKREIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_LANDKREISNUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LANDKREISNUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_LANDKREISLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LANDKREISLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property STRASSE_LIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTRASSE_LI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PLZ_LIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLZ_LI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ORT_LIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORT_LI
            End Get
        End Property
        
    End Class
    
End Class
