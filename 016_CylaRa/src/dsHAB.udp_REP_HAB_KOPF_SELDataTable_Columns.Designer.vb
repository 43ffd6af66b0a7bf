Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As New dsHAB()
        Dim type As New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As New Global.System.IO.MemoryStream()
            Dim s2 As New Global.System.IO.MemoryStream()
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

    Public Function GetDataSourceDisplayName() As String Implements Global.DevExpress.Data.IDisplayNameProvider.GetDataSourceDisplayName
        Return "dsHAB"
    End Function

    Public Function GetFieldDisplayName(ByVal fieldAccessors() As String) As String Implements Global.DevExpress.Data.IDisplayNameProvider.GetFieldDisplayName
        If fieldAccessors(0).StartsWith("udp_REP_HAB_KOPF_SEL") AndAlso Not (fieldAccessors(0).StartsWith("wfp_REP_ADR_MANDANT_SEL")) Then Return Nothing
        Return fieldAccessors(fieldAccessors.Length - 1)
    End Function

#Region "Subclasses"

    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class udp_REP_HAB_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of udp_REP_HAB_KOPF_SELRow)

        Private columnID As Global.System.Data.DataColumn

        Private columnGUID As Global.System.Data.DataColumn

        Private columnID_ACL As Global.System.Data.DataColumn

        Private columnACLKURZ As Global.System.Data.DataColumn

        Private columnACLLANG As Global.System.Data.DataColumn

        Private columnUSERSKURZ As Global.System.Data.DataColumn

        Private columnUSERS_ANDKURZ As Global.System.Data.DataColumn

        Private columnDATUM As Global.System.Data.DataColumn

        Private columnDATUM_ANDERUNG As Global.System.Data.DataColumn

        Private columnNAME As Global.System.Data.DataColumn

        Private columnID_USERS As Global.System.Data.DataColumn

        Private columnID_USERS_ANDERUNG As Global.System.Data.DataColumn

        Private columnHK_DEF_DATUM_FREIG As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_USERS_FREIG As Global.System.Data.DataColumn

        Private columnUSERS_FREIGKURZ As Global.System.Data.DataColumn

        Private columnHK_DEF_DATUM_GESP As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_USERS_GESP As Global.System.Data.DataColumn

        Private columnUSERS_GESPKURZ As Global.System.Data.DataColumn

        Private columnDATUM_DU As Global.System.Data.DataColumn

        Private columnDATUM_HAB As Global.System.Data.DataColumn

        Private columnID_T_FWJ As Global.System.Data.DataColumn

        Private columnT_FWJKURZ As Global.System.Data.DataColumn

        Private columnT_FWJLANG As Global.System.Data.DataColumn

        Private columnBEMERKUNG_INTERN As Global.System.Data.DataColumn

        Private columnID1 As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_ADR_WB As Global.System.Data.DataColumn

        Private columnADRNUMMER As Global.System.Data.DataColumn

        Private columnADRKURZ As Global.System.Data.DataColumn

        Private columnHK_DEF_BEMERKUNG As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_T_ZUGANGSART As Global.System.Data.DataColumn

        Private columnT_ZUGANGSART_KURZ As Global.System.Data.DataColumn

        Private columnT_ZUGANGSART_LANG As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_T_LIEFERART_VK As Global.System.Data.DataColumn

        Private columnT_LIEFERART_VK_KURZ As Global.System.Data.DataColumn

        Private columnT_LIEFERART_VK_LANG As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_T_LIEFERART_EK As Global.System.Data.DataColumn

        Private columnT_LIEFERART_EK_KURZ As Global.System.Data.DataColumn

        Private columnT_LIEFERART_EK_LANG As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_T_EINSCHLAGSART As Global.System.Data.DataColumn

        Private columnT_EINSCHLAGSART_KURZ As Global.System.Data.DataColumn

        Private columnT_EINSCHLAGSART_LANG As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_T_RUECKEART As Global.System.Data.DataColumn

        Private columnT_RUECKEART_KURZ As Global.System.Data.DataColumn

        Private columnT_RUECKEART_LANG As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_T_ABFUHR As Global.System.Data.DataColumn

        Private columnT_ABFUHR_KURZ As Global.System.Data.DataColumn

        Private columnT_ABFUHR_LANG As Global.System.Data.DataColumn

        Private columnHK_DEF_LAGERORT As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_T_PROJEKT As Global.System.Data.DataColumn

        Private columnT_PROJEKT_KURZ As Global.System.Data.DataColumn

        Private columnT_PROJEKT_LANG As Global.System.Data.DataColumn

        Private columnHK_DEF_ID_T_OBJEKT As Global.System.Data.DataColumn

        Private columnT_OBJEKT_KURZ As Global.System.Data.DataColumn

        Private columnT_OBJEKT_LANG As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "udp_REP_HAB_KOPF_SEL"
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
        Public ReadOnly Property GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGUID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_ACLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ACLKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ACLLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLLANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property USERSKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERSKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property USERS_ANDKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_ANDKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUM_ANDERUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_ANDERUNG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_USERSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_USERS
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_USERS_ANDERUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_USERS_ANDERUNG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_DATUM_FREIGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_DATUM_FREIG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_USERS_FREIGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_USERS_FREIG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property USERS_FREIGKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_FREIGKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_DATUM_GESPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_DATUM_GESP
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_USERS_GESPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_USERS_GESP
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property USERS_GESPKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_GESPKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUM_DUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_DU
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property DATUM_HABColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_HAB
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID_T_FWJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_FWJ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_FWJKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_FWJKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_FWJLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_FWJLANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property BEMERKUNG_INTERNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBEMERKUNG_INTERN
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ID1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_ADR_WBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_ADR_WB
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ADRNUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADRNUMMER
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property ADRKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADRKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_BEMERKUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_BEMERKUNG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_T_ZUGANGSARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_T_ZUGANGSART
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ZUGANGSART_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ZUGANGSART_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ZUGANGSART_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ZUGANGSART_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_T_LIEFERART_VKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_T_LIEFERART_VK
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_LIEFERART_VK_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LIEFERART_VK_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_LIEFERART_VK_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LIEFERART_VK_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_T_LIEFERART_EKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_T_LIEFERART_EK
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_LIEFERART_EK_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LIEFERART_EK_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_LIEFERART_EK_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LIEFERART_EK_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_T_EINSCHLAGSARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_T_EINSCHLAGSART
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_EINSCHLAGSART_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_EINSCHLAGSART_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_EINSCHLAGSART_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_EINSCHLAGSART_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_T_RUECKEARTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_T_RUECKEART
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_RUECKEART_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_RUECKEART_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_RUECKEART_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_RUECKEART_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_T_ABFUHRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_T_ABFUHR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ABFUHR_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ABFUHR_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_ABFUHR_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_ABFUHR_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_LAGERORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_LAGERORT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_T_PROJEKTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_T_PROJEKT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_PROJEKT_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_PROJEKT_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_PROJEKT_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_PROJEKT_LANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property HK_DEF_ID_T_OBJEKTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHK_DEF_ID_T_OBJEKT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_OBJEKT_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_OBJEKT_KURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public ReadOnly Property T_OBJEKT_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_OBJEKT_LANG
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As udp_REP_HAB_KOPF_SELRow
            Get
                Return CType(Me.Rows(index), udp_REP_HAB_KOPF_SELRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Event udp_REP_HAB_KOPF_SELRowChanging As udp_REP_HAB_KOPF_SELRowChangeEventHandler

    End Class

#End Region

End Class
