Partial Public Class dsAdr02
    Inherits Global.System.Data.DataSet
    Implements DevExpress.Data.IDisplayNameProvider

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Sub InitClass()
        Me.DataSetName = "dsAdr02"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAdr02.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("de")
        Me.EnforceConstraints = False
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablewfp_REP_ADR_SEL = New wfp_REP_ADR_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_SEL)
        Me.tablewfp_REP_ADR_ANSPRECH_SEL = New wfp_REP_ADR_ANSPRECH_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_ANSPRECH_SEL)
        Me.tablewfp_REP_ADR_BANK_SEL = New wfp_REP_ADR_BANK_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_BANK_SEL)
        Me.tablewfp_REP_ADR_ZERT_SEL = New wfp_REP_ADR_ZERT_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_ZERT_SEL)
        Me.tablewfp_REP_ADR_BEITRAEGE_SEL = New wfp_REP_ADR_BEITRAEGE_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_BEITRAEGE_SEL)
        Me.tablewfp_REP_ADR_DOKUMENTE_SEL = New wfp_REP_ADR_DOKUMENTE_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_DOKUMENTE_SEL)
        Me.tablewfp_REP_ADR_WB_SEL = New wfp_REP_ADR_WB_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_WB_SEL)
        Me.tablewfp_REP_ADR_GEMARKUNGEN_SEL = New wfp_REP_ADR_GEMARKUNGEN_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_GEMARKUNGEN_SEL)
        Me.tablewfp_REP_ADR_GEBUHREN_FBG_SEL = New wfp_REP_ADR_GEBUHREN_FBG_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_GEBUHREN_FBG_SEL)
        Me.tablewfp_REP_ADR_JOURNAL_SEL = New wfp_REP_ADR_JOURNAL_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_JOURNAL_SEL)
        Me.tablewfp_REP_ADR_QUASATORE_SEL = New wfp_REP_ADR_QUASATORE_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_QUASATORE_SEL)
        Me.tablewfp_REP_ADR_WFP32_DOCUMENTE_SEL = New wfp_REP_ADR_WFP32_DOCUMENTE_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_WFP32_DOCUMENTE_SEL)
        Me.relationwfp_REP_ADR_ANSPRECH_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_ANSPRECH_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_ANSPRECH_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_ANSPRECH_SEL)
        Me.relationwfp_REP_ADR_BANK_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_BANK_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_BANK_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_BANK_SEL)
        Me.relationwfp_REP_ADR_ZERT_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_ZERT_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_ZERT_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_ZERT_SEL)
        Me.relationwfp_REP_ADR_BEITRAEGE_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_BEITRAEGE_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_BEITRAEGE_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_BEITRAEGE_SEL)
        Me.relationwfp_REP_ADR_DOKUMENTE_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_DOKUMENTE_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_DOKUMENTE_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_DOKUMENTE_SEL)
        Me.relationwfp_REP_ADR_WB_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_WB_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_WB_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_WB_SEL)
        Me.relationwfp_REP_ADR_GEMARKUNGEN_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_GEMARKUNGEN_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_GEMARKUNGEN_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_GEMARKUNGEN_SEL)
        Me.relationwfp_REP_ADR_GEBUHREN_FBG_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_GEBUHREN_FBG_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_GEBUHREN_FBG_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_GEBUHREN_FBG_SEL)
        Me.relationwfp_REP_ADR_JOURNAL_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_JOURNAL_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_JOURNAL_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_JOURNAL_SEL)
        Me.relationwfp_REP_ADR_QUASATORE_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_QUASATORE_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_QUASATORE_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_QUASATORE_SEL)
        Me.relationwfp_REP_ADR_WFP32_DOCUMENTE_SEL = New Global.System.Data.DataRelation("wfp_REP_ADR_WFP32_DOCUMENTE_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_WFP32_DOCUMENTE_SEL.ID_ADRColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_ADR_WFP32_DOCUMENTE_SEL)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_ANSPRECH_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_BANK_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_ZERT_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_BEITRAEGE_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_DOKUMENTE_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_WB_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_GEMARKUNGEN_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_GEBUHREN_FBG_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_JOURNAL_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_QUASATORE_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_WFP32_DOCUMENTE_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsAdr02 = New dsAdr02()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    Public Function GetDataSourceDisplayName() As String Implements DevExpress.Data.IDisplayNameProvider.GetDataSourceDisplayName
        Return "dsAdr02"
    End Function
    Public Function GetFieldDisplayName(ByVal fieldAccessors() As String) As String Implements DevExpress.Data.IDisplayNameProvider.GetFieldDisplayName
        If Not(fieldAccessors(0).StartsWith("wfp_REP_ADR_SEL")) Then Return Nothing
        Return fieldAccessors(fieldAccessors.Length - 1)
    End Function

    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class wfp_REP_ADR_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_ADR_SELRow)

        Private columnID As Global.System.Data.DataColumn

        Private columnGUID As Global.System.Data.DataColumn

        Private columnNUMMER As Global.System.Data.DataColumn

        Private columnID_ACL As Global.System.Data.DataColumn

        Private columnACL As Global.System.Data.DataColumn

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

        Private columnAKADEMISCHER_TITEL As Global.System.Data.DataColumn

        Private columnNAMENSZUSATZ As Global.System.Data.DataColumn

        Private columnKURZBEZEICHNUNG As Global.System.Data.DataColumn

        Private columnFIRMA As Global.System.Data.DataColumn

        Private columnANREDE As Global.System.Data.DataColumn

        Private columnVORNAME As Global.System.Data.DataColumn

        Private columnNAME As Global.System.Data.DataColumn

        Private columnORTTEIL As Global.System.Data.DataColumn

        Private columnSTRASSE As Global.System.Data.DataColumn

        Private columnPLZ As Global.System.Data.DataColumn

        Private columnORT As Global.System.Data.DataColumn

        Private columnADRESSE As Global.System.Data.DataColumn

        Private columnFULL_ADR As Global.System.Data.DataColumn

        Private columnID_T_NATIONEN As Global.System.Data.DataColumn

        Private columnT_NATIONENKURZ_INTER As Global.System.Data.DataColumn

        Private columnT_NATIONENKURZ_NATIO As Global.System.Data.DataColumn

        Private columnT_NATIONENLANG As Global.System.Data.DataColumn

        Private columnID_T_BUNDESLAND As Global.System.Data.DataColumn

        Private columnT_BUNDESLANDKURZ As Global.System.Data.DataColumn

        Private columnT_BUNDESLANDLANG As Global.System.Data.DataColumn

        Private columnID_T_LANDKREIS As Global.System.Data.DataColumn

        Private columnT_LANDKREISNUMMER As Global.System.Data.DataColumn

        Private columnT_LANDKREISKURZ As Global.System.Data.DataColumn

        Private columnT_LANDKREISLANG As Global.System.Data.DataColumn

        Private columnSTRASSE_LI As Global.System.Data.DataColumn

        Private columnPLZ_LI As Global.System.Data.DataColumn

        Private columnORT_LI As Global.System.Data.DataColumn

        Private columnID_T_NATIONEN_LI As Global.System.Data.DataColumn

        Private columnT_NATIONEN_LIKURZ_INTER As Global.System.Data.DataColumn

        Private columnT_NATIONEN_LIKURZ_NATIO As Global.System.Data.DataColumn

        Private columnT_NATIONEN_LILANG As Global.System.Data.DataColumn

        Private columnTELEFON As Global.System.Data.DataColumn

        Private columnTELEFAX As Global.System.Data.DataColumn

        Private columnMOBIL As Global.System.Data.DataColumn

        Private columnEMAIL As Global.System.Data.DataColumn

        Private columnINTERNET As Global.System.Data.DataColumn

        Private columnSOCIALMEDIA As Global.System.Data.DataColumn

        Private columnVOIP As Global.System.Data.DataColumn

        Private columnRECHNUNG_EMAIL As Global.System.Data.DataColumn

        Private columnTECH_EMAIL As Global.System.Data.DataColumn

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

        Private columnKONTO_DEBITORKURZ As Global.System.Data.DataColumn

        Private columnKONTO_DEBITORLANG As Global.System.Data.DataColumn

        Private columnID_KONTO_KREDITOR As Global.System.Data.DataColumn

        Private columnKONTO_KREDITORNUMMER As Global.System.Data.DataColumn

        Private columnKONTO_KREDITORKURZ As Global.System.Data.DataColumn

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

        Private columnUID_NUMMER As Global.System.Data.DataColumn

        Private columnSTEUERNUMMER As Global.System.Data.DataColumn

        Private columnBANK_KONTO As Global.System.Data.DataColumn

        Private columnIBAN As Global.System.Data.DataColumn

        Private columnKONTOINHABER As Global.System.Data.DataColumn

        Private columnGLAUBIGER_ID As Global.System.Data.DataColumn

        Private columnDAT_VON As Global.System.Data.DataColumn

        Private columnDAT_BIS As Global.System.Data.DataColumn

        Private columnMANDAT_NR As Global.System.Data.DataColumn

        Private columnBEMERKUNG1 As Global.System.Data.DataColumn

        Private columnBIC As Global.System.Data.DataColumn

        Private columnBANK_NUMMER As Global.System.Data.DataColumn

        Private columnBANK_LANG As Global.System.Data.DataColumn

        Private columnBANK_KURZ As Global.System.Data.DataColumn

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

        Private columnRTF_BERICHTINFO As Global.System.Data.DataColumn

        Private columnRTF_BERICHTINFO_KOPF As Global.System.Data.DataColumn

        Private columnRTF_BERICHTINFO_FUSS As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub New()
            MyBase.New
            Me.TableName = "wfp_REP_ADR_SEL"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGUID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMMER
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ID_ACLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ACLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ACLKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ACLLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLLANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ID_ACL_ORGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL_ORG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ACL_ORGKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL_ORGKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ACL_ORGLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL_ORGLANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property USERSKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERSKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property USERS_ANDKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_ANDKURZ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property DATUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM
            End Get
        End Property


        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Event wfp_REP_ADR_SELRowChanging As wfp_REP_ADR_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Event wfp_REP_ADR_SELRowChanged As wfp_REP_ADR_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Event wfp_REP_ADR_SELRowDeleting As wfp_REP_ADR_SELRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Event wfp_REP_ADR_SELRowDeleted As wfp_REP_ADR_SELRowChangeEventHandler

    End Class

End Class
