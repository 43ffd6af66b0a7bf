<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAdr02"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsAdr02
    Inherits Global.System.Data.DataSet
    Implements DevExpress.Data.IDisplayNameProvider
    
    Private tablewfp_REP_ADR_SEL As wfp_REP_ADR_SELDataTable
    
    Private tablewfp_REP_ADR_ANSPRECH_SEL As wfp_REP_ADR_ANSPRECH_SELDataTable
    
    Private tablewfp_REP_ADR_BANK_SEL As wfp_REP_ADR_BANK_SELDataTable
    
    Private tablewfp_REP_ADR_ZERT_SEL As wfp_REP_ADR_ZERT_SELDataTable
    
    Private tablewfp_REP_ADR_BEITRAEGE_SEL As wfp_REP_ADR_BEITRAEGE_SELDataTable
    
    Private tablewfp_REP_ADR_DOKUMENTE_SEL As wfp_REP_ADR_DOKUMENTE_SELDataTable
    
    Private tablewfp_REP_ADR_WB_SEL As wfp_REP_ADR_WB_SELDataTable
    
    Private tablewfp_REP_ADR_GEMARKUNGEN_SEL As wfp_REP_ADR_GEMARKUNGEN_SELDataTable
    
    Private tablewfp_REP_ADR_GEBUHREN_FBG_SEL As wfp_REP_ADR_GEBUHREN_FBG_SELDataTable
    
    Private tablewfp_REP_ADR_JOURNAL_SEL As wfp_REP_ADR_JOURNAL_SELDataTable
    
    Private tablewfp_REP_ADR_QUASATORE_SEL As wfp_REP_ADR_QUASATORE_SELDataTable
    
    Private tablewfp_REP_ADR_WFP32_DOCUMENTE_SEL As wfp_REP_ADR_WFP32_DOCUMENTE_SELDataTable
    
    Private relationwfp_REP_ADR_ANSPRECH_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_BANK_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_ZERT_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_BEITRAEGE_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_DOKUMENTE_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_WB_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_GEMARKUNGEN_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_GEBUHREN_FBG_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_JOURNAL_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_QUASATORE_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_ADR_WFP32_DOCUMENTE_SEL As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("wfp_REP_ADR_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_SELDataTable(ds.Tables("wfp_REP_ADR_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_ANSPRECH_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_ANSPRECH_SELDataTable(ds.Tables("wfp_REP_ADR_ANSPRECH_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_BANK_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_BANK_SELDataTable(ds.Tables("wfp_REP_ADR_BANK_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_ZERT_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_ZERT_SELDataTable(ds.Tables("wfp_REP_ADR_ZERT_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_BEITRAEGE_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_BEITRAEGE_SELDataTable(ds.Tables("wfp_REP_ADR_BEITRAEGE_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_DOKUMENTE_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_DOKUMENTE_SELDataTable(ds.Tables("wfp_REP_ADR_DOKUMENTE_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_WB_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_WB_SELDataTable(ds.Tables("wfp_REP_ADR_WB_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_GEMARKUNGEN_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_GEMARKUNGEN_SELDataTable(ds.Tables("wfp_REP_ADR_GEMARKUNGEN_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_GEBUHREN_FBG_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_GEBUHREN_FBG_SELDataTable(ds.Tables("wfp_REP_ADR_GEBUHREN_FBG_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_JOURNAL_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_JOURNAL_SELDataTable(ds.Tables("wfp_REP_ADR_JOURNAL_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_QUASATORE_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_QUASATORE_SELDataTable(ds.Tables("wfp_REP_ADR_QUASATORE_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_WFP32_DOCUMENTE_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_WFP32_DOCUMENTE_SELDataTable(ds.Tables("wfp_REP_ADR_WFP32_DOCUMENTE_SEL")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_SEL() As wfp_REP_ADR_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_ANSPRECH_SEL() As wfp_REP_ADR_ANSPRECH_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_ANSPRECH_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_BANK_SEL() As wfp_REP_ADR_BANK_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_BANK_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_ZERT_SEL() As wfp_REP_ADR_ZERT_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_ZERT_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_BEITRAEGE_SEL() As wfp_REP_ADR_BEITRAEGE_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_BEITRAEGE_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_DOKUMENTE_SEL() As wfp_REP_ADR_DOKUMENTE_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_DOKUMENTE_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_WB_SEL() As wfp_REP_ADR_WB_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_WB_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_GEMARKUNGEN_SEL() As wfp_REP_ADR_GEMARKUNGEN_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_GEMARKUNGEN_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_GEBUHREN_FBG_SEL() As wfp_REP_ADR_GEBUHREN_FBG_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_GEBUHREN_FBG_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_JOURNAL_SEL() As wfp_REP_ADR_JOURNAL_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_JOURNAL_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_QUASATORE_SEL() As wfp_REP_ADR_QUASATORE_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_QUASATORE_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_WFP32_DOCUMENTE_SEL() As wfp_REP_ADR_WFP32_DOCUMENTE_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_WFP32_DOCUMENTE_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsAdr02 = CType(MyBase.Clone,dsAdr02)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("wfp_REP_ADR_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_SELDataTable(ds.Tables("wfp_REP_ADR_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_ANSPRECH_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_ANSPRECH_SELDataTable(ds.Tables("wfp_REP_ADR_ANSPRECH_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_BANK_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_BANK_SELDataTable(ds.Tables("wfp_REP_ADR_BANK_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_ZERT_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_ZERT_SELDataTable(ds.Tables("wfp_REP_ADR_ZERT_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_BEITRAEGE_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_BEITRAEGE_SELDataTable(ds.Tables("wfp_REP_ADR_BEITRAEGE_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_DOKUMENTE_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_DOKUMENTE_SELDataTable(ds.Tables("wfp_REP_ADR_DOKUMENTE_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_WB_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_WB_SELDataTable(ds.Tables("wfp_REP_ADR_WB_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_GEMARKUNGEN_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_GEMARKUNGEN_SELDataTable(ds.Tables("wfp_REP_ADR_GEMARKUNGEN_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_GEBUHREN_FBG_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_GEBUHREN_FBG_SELDataTable(ds.Tables("wfp_REP_ADR_GEBUHREN_FBG_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_JOURNAL_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_JOURNAL_SELDataTable(ds.Tables("wfp_REP_ADR_JOURNAL_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_QUASATORE_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_QUASATORE_SELDataTable(ds.Tables("wfp_REP_ADR_QUASATORE_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_WFP32_DOCUMENTE_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_WFP32_DOCUMENTE_SELDataTable(ds.Tables("wfp_REP_ADR_WFP32_DOCUMENTE_SEL")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablewfp_REP_ADR_SEL = CType(MyBase.Tables("wfp_REP_ADR_SEL"),wfp_REP_ADR_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_ANSPRECH_SEL = CType(MyBase.Tables("wfp_REP_ADR_ANSPRECH_SEL"),wfp_REP_ADR_ANSPRECH_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_ANSPRECH_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_ANSPRECH_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_BANK_SEL = CType(MyBase.Tables("wfp_REP_ADR_BANK_SEL"),wfp_REP_ADR_BANK_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_BANK_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_BANK_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_ZERT_SEL = CType(MyBase.Tables("wfp_REP_ADR_ZERT_SEL"),wfp_REP_ADR_ZERT_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_ZERT_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_ZERT_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_BEITRAEGE_SEL = CType(MyBase.Tables("wfp_REP_ADR_BEITRAEGE_SEL"),wfp_REP_ADR_BEITRAEGE_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_BEITRAEGE_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_BEITRAEGE_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_DOKUMENTE_SEL = CType(MyBase.Tables("wfp_REP_ADR_DOKUMENTE_SEL"),wfp_REP_ADR_DOKUMENTE_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_DOKUMENTE_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_DOKUMENTE_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_WB_SEL = CType(MyBase.Tables("wfp_REP_ADR_WB_SEL"),wfp_REP_ADR_WB_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_WB_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_WB_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_GEMARKUNGEN_SEL = CType(MyBase.Tables("wfp_REP_ADR_GEMARKUNGEN_SEL"),wfp_REP_ADR_GEMARKUNGEN_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_GEMARKUNGEN_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_GEMARKUNGEN_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_GEBUHREN_FBG_SEL = CType(MyBase.Tables("wfp_REP_ADR_GEBUHREN_FBG_SEL"),wfp_REP_ADR_GEBUHREN_FBG_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_GEBUHREN_FBG_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_GEBUHREN_FBG_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_JOURNAL_SEL = CType(MyBase.Tables("wfp_REP_ADR_JOURNAL_SEL"),wfp_REP_ADR_JOURNAL_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_JOURNAL_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_JOURNAL_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_QUASATORE_SEL = CType(MyBase.Tables("wfp_REP_ADR_QUASATORE_SEL"),wfp_REP_ADR_QUASATORE_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_QUASATORE_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_QUASATORE_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_WFP32_DOCUMENTE_SEL = CType(MyBase.Tables("wfp_REP_ADR_WFP32_DOCUMENTE_SEL"),wfp_REP_ADR_WFP32_DOCUMENTE_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_WFP32_DOCUMENTE_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_WFP32_DOCUMENTE_SEL.InitVars
            End If
        End If
        Me.relationwfp_REP_ADR_ANSPRECH_SEL = Me.Relations("wfp_REP_ADR_ANSPRECH_SEL")
        Me.relationwfp_REP_ADR_BANK_SEL = Me.Relations("wfp_REP_ADR_BANK_SEL")
        Me.relationwfp_REP_ADR_ZERT_SEL = Me.Relations("wfp_REP_ADR_ZERT_SEL")
        Me.relationwfp_REP_ADR_BEITRAEGE_SEL = Me.Relations("wfp_REP_ADR_BEITRAEGE_SEL")
        Me.relationwfp_REP_ADR_DOKUMENTE_SEL = Me.Relations("wfp_REP_ADR_DOKUMENTE_SEL")
        Me.relationwfp_REP_ADR_WB_SEL = Me.Relations("wfp_REP_ADR_WB_SEL")
        Me.relationwfp_REP_ADR_GEMARKUNGEN_SEL = Me.Relations("wfp_REP_ADR_GEMARKUNGEN_SEL")
        Me.relationwfp_REP_ADR_GEBUHREN_FBG_SEL = Me.Relations("wfp_REP_ADR_GEBUHREN_FBG_SEL")
        Me.relationwfp_REP_ADR_JOURNAL_SEL = Me.Relations("wfp_REP_ADR_JOURNAL_SEL")
        Me.relationwfp_REP_ADR_QUASATORE_SEL = Me.Relations("wfp_REP_ADR_QUASATORE_SEL")
        Me.relationwfp_REP_ADR_WFP32_DOCUMENTE_SEL = Me.Relations("wfp_REP_ADR_WFP32_DOCUMENTE_SEL")
    End Sub
    
End Class
