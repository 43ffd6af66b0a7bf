Option Strict Off
Option Explicit On


''' <summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAuftrag"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsAuftrag
    Inherits Global.System.Data.DataSet
    
    Private tablewfp_REP_AUFTRAG_KOPF_SEL As wfp_REP_AUFTRAG_KOPF_SELDataTable
    
    Private tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL As wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable
    
    Private tablecust_wfp_REP_AUFTRAG_KOPF_SEL As cust_wfp_REP_AUFTRAG_KOPF_SELDataTable
    
    Private tablewfp_REP_ADR_MANDANT_SEL As wfp_REP_ADR_MANDANT_SELDataTable
    
    Private relationwfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("wfp_REP_AUFTRAG_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_AUFTRAG_KOPF_SELDataTable(ds.Tables("wfp_REP_AUFTRAG_KOPF_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_AUFTRAG_KOPF_WAREN_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable(ds.Tables("wfp_REP_AUFTRAG_KOPF_WAREN_SEL")))
            End If
            If (Not (ds.Tables("cust_wfp_REP_AUFTRAG_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New cust_wfp_REP_AUFTRAG_KOPF_SELDataTable(ds.Tables("cust_wfp_REP_AUFTRAG_KOPF_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_MANDANT_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_MANDANT_SELDataTable(ds.Tables("wfp_REP_ADR_MANDANT_SEL")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_AUFTRAG_KOPF_SEL() As wfp_REP_AUFTRAG_KOPF_SELDataTable
        Get
            Return Me.tablewfp_REP_AUFTRAG_KOPF_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_AUFTRAG_KOPF_WAREN_SEL() As wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable
        Get
            Return Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property cust_wfp_REP_AUFTRAG_KOPF_SEL() As cust_wfp_REP_AUFTRAG_KOPF_SELDataTable
        Get
            Return Me.tablecust_wfp_REP_AUFTRAG_KOPF_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_MANDANT_SEL() As wfp_REP_ADR_MANDANT_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_MANDANT_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsAuftrag = CType(MyBase.Clone,dsAuftrag)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("wfp_REP_AUFTRAG_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_AUFTRAG_KOPF_SELDataTable(ds.Tables("wfp_REP_AUFTRAG_KOPF_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_AUFTRAG_KOPF_WAREN_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable(ds.Tables("wfp_REP_AUFTRAG_KOPF_WAREN_SEL")))
            End If
            If (Not (ds.Tables("cust_wfp_REP_AUFTRAG_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New cust_wfp_REP_AUFTRAG_KOPF_SELDataTable(ds.Tables("cust_wfp_REP_AUFTRAG_KOPF_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_MANDANT_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_MANDANT_SELDataTable(ds.Tables("wfp_REP_ADR_MANDANT_SEL")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablewfp_REP_AUFTRAG_KOPF_SEL = CType(MyBase.Tables("wfp_REP_AUFTRAG_KOPF_SEL"),wfp_REP_AUFTRAG_KOPF_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_AUFTRAG_KOPF_SEL) Is Nothing) Then
                Me.tablewfp_REP_AUFTRAG_KOPF_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL = CType(MyBase.Tables("wfp_REP_AUFTRAG_KOPF_WAREN_SEL"),wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL) Is Nothing) Then
                Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.InitVars
            End If
        End If
        Me.tablecust_wfp_REP_AUFTRAG_KOPF_SEL = CType(MyBase.Tables("cust_wfp_REP_AUFTRAG_KOPF_SEL"),cust_wfp_REP_AUFTRAG_KOPF_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecust_wfp_REP_AUFTRAG_KOPF_SEL) Is Nothing) Then
                Me.tablecust_wfp_REP_AUFTRAG_KOPF_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_MANDANT_SEL = CType(MyBase.Tables("wfp_REP_ADR_MANDANT_SEL"),wfp_REP_ADR_MANDANT_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_MANDANT_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_MANDANT_SEL.InitVars
            End If
        End If
        Me.relationwfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL = Me.Relations("wfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dsAuftrag"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAuftrag.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("de")
        Me.EnforceConstraints = false
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablewfp_REP_AUFTRAG_KOPF_SEL = New wfp_REP_AUFTRAG_KOPF_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_AUFTRAG_KOPF_SEL)
        Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL = New wfp_REP_AUFTRAG_KOPF_WAREN_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL)
        Me.tablecust_wfp_REP_AUFTRAG_KOPF_SEL = New cust_wfp_REP_AUFTRAG_KOPF_SELDataTable()
        MyBase.Tables.Add(Me.tablecust_wfp_REP_AUFTRAG_KOPF_SEL)
        Me.tablewfp_REP_ADR_MANDANT_SEL = New wfp_REP_ADR_MANDANT_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_MANDANT_SEL)
        Me.relationwfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL = New Global.System.Data.DataRelation("wfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_AUFTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_AUFTRAG_KOPF_WAREN_SEL.ID_AUFTRAG_KOPFColumn}, false)
        Me.Relations.Add(Me.relationwfp_REP_AUFTRAG_KOPF_SEL_wfp_REP_AUFTRAG_KOPF_WAREN_SEL)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_AUFTRAG_KOPF_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_AUFTRAG_KOPF_WAREN_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializecust_wfp_REP_AUFTRAG_KOPF_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_ADR_MANDANT_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsAuftrag = New dsAuftrag()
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class wfp_REP_AUFTRAG_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_AUFTRAG_KOPF_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnNUMMER As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnKOPF_TEXT As Global.System.Data.DataColumn
        
        Private columnADR_AUFTRAGGEBERNUMMER As Global.System.Data.DataColumn
        
        Private columnADR_AUFTRAGGEBERKURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnADR_ANSPRECHNUMMER As Global.System.Data.DataColumn
        
        Private columnADR_ANSPRECHKURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnADR_RECHNUNGNUMMER As Global.System.Data.DataColumn
        
        Private columnADR_RECHNUNGKURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTANDNUMMER As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTANDKURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnRECH_SEND_ANSPP As Global.System.Data.DataColumn
        
        Private columnBESCHREIBUNG As Global.System.Data.DataColumn
        
        Private columnDATUM_ABSCHLIESEN As Global.System.Data.DataColumn
        
        Private columnDATUM_VON As Global.System.Data.DataColumn
        
        Private columnDATUM_BIS As Global.System.Data.DataColumn
        
        Private columnACL_KURZ As Global.System.Data.DataColumn
        
        Private columnACL_LANG As Global.System.Data.DataColumn
        
        Private columnINTERTN_NOTIZ As Global.System.Data.DataColumn
        
        Private columnDATUM_1_BEARBEITUNG As Global.System.Data.DataColumn
        
        Private columnDATUM_1_KONTAKT As Global.System.Data.DataColumn
        
        Private columnDATUM_1_BESICHTIGUNG As Global.System.Data.DataColumn
        
        Private columnAUFTRAGSORT As Global.System.Data.DataColumn
        
        Private columnID_MASCHINENBUCH As Global.System.Data.DataColumn
        
        Private columnMASCHINENBUCHNUMMER As Global.System.Data.DataColumn
        
        Private columnMASCHINENBUCHNAME As Global.System.Data.DataColumn
        
        Private columnKOORDINATE_Y As Global.System.Data.DataColumn
        
        Private columnKOORDINATE_X As Global.System.Data.DataColumn
        
        Private columnLATITUDE As Global.System.Data.DataColumn
        
        Private columnLONGITUDE As Global.System.Data.DataColumn
        
        Private columnT_NA_KURZ As Global.System.Data.DataColumn
        
        Private columnT_NA_LANG As Global.System.Data.DataColumn
        
        Private columnT_KALAMITAET_KURZ As Global.System.Data.DataColumn
        
        Private columnT_KALAMITAET_LANG As Global.System.Data.DataColumn
        
        Private columnWO_KURZ As Global.System.Data.DataColumn
        
        Private columnWO_LANG As Global.System.Data.DataColumn
        
        Private columnT_GEMARKUNG_GEMARKUNG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_LANG As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_LANG As Global.System.Data.DataColumn
        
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
        
        Private columnT_AUFTRAG_PRIORITAT_NUMMER As Global.System.Data.DataColumn
        
        Private columnT_AUFTRAG_PRIORITAT_LANG As Global.System.Data.DataColumn
        
        Private columnT_AUFTRAG_STATUS_NUMMER As Global.System.Data.DataColumn
        
        Private columnT_AUFTRAG_STATUS_LANG As Global.System.Data.DataColumn
        
        Private columnERLEDIGUNG_PROZENT As Global.System.Data.DataColumn
        
        Private columnZUSTEXT1 As Global.System.Data.DataColumn
        
        Private columnZUSTEXT2 As Global.System.Data.DataColumn
        
        Private columnADR_AUFTRAGGEBER_NUMMER As Global.System.Data.DataColumn
        
        Private columnADR_AUFTRAGGEBER_FIRMA As Global.System.Data.DataColumn
        
        Private columnADR_AUFTRAGGEBER_NAME As Global.System.Data.DataColumn
        
        Private columnADR_AUFTRAGGEBER_STRASSE As Global.System.Data.DataColumn
        
        Private columnADR_AUFTRAGGEBER_ORT As Global.System.Data.DataColumn
        
        Private columnADR_AUFTRAGGEBER_FREINUM1 As Global.System.Data.DataColumn
        
        Private columnADR_ANSPRECH_NUMMER As Global.System.Data.DataColumn
        
        Private columnADR_ANSPRECH_FIRMA As Global.System.Data.DataColumn
        
        Private columnADR_ANSPRECH_NAME As Global.System.Data.DataColumn
        
        Private columnADR_ANSPRECH_STRASSE As Global.System.Data.DataColumn
        
        Private columnADR_ANSPRECH_ORT As Global.System.Data.DataColumn
        
        Private columnADR_ANSPRECH_FREINUM1 As Global.System.Data.DataColumn
        
        Private columnADR_RECHNUNG_NUMMER As Global.System.Data.DataColumn
        
        Private columnADR_RECHNUNG_FIRMA As Global.System.Data.DataColumn
        
        Private columnADR_RECHNUNG_NAME As Global.System.Data.DataColumn
        
        Private columnADR_RECHNUNG_STRASSE As Global.System.Data.DataColumn
        
        Private columnADR_RECHNUNG_ORT As Global.System.Data.DataColumn
        
        Private columnADR_RECHNUNG_FREINUM1 As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTAND_NUMMER As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTAND_FIRMA As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTAND_NAME As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTAND_STRASSE As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTAND_ORT As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTAND_FREINUM1 As Global.System.Data.DataColumn
        
        Private columnRECH_SEND_ANSPP_TEXT As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTAND_NACHNAME As Global.System.Data.DataColumn
        
        Private columnADR_INTER_ZUSTAND_VORNAME As Global.System.Data.DataColumn
        
        Private columnDATUM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "wfp_REP_AUFTRAG_KOPF_SEL"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_AUFTRAG_KOPF_SELRowChanging As wfp_REP_AUFTRAG_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_AUFTRAG_KOPF_SELRowChanged As wfp_REP_AUFTRAG_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_AUFTRAG_KOPF_SELRowDeleting As wfp_REP_AUFTRAG_KOPF_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event wfp_REP_AUFTRAG_KOPF_SELRowDeleted As wfp_REP_AUFTRAG_KOPF_SELRowChangeEventHandler
        
    End Class
    
End Class
