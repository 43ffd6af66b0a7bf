Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsHAB"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsHAB
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Private tableudp_REP_HAB_KOPF_SEL As udp_REP_HAB_KOPF_SELDataTable
    
    Private tableudp_REP_HAB_SEL As udp_REP_HAB_SELDataTable
    
    Private tableudp_REP_HAB_LOS_KOPF_SEL As udp_REP_HAB_LOS_KOPF_SELDataTable
    
    Private tableudp_REP_HAB_GROUP_SEL As udp_REP_HAB_GROUP_SELDataTable
    
    Private tableudp_REP_HAB_JALVEVIA_IND_SEL As udp_REP_HAB_JALVEVIA_IND_SELDataTable
    
    Private tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL As udp_REP_HAB_JALVEVIA_ESTPRO_SELDataTable
    
    Private tablewfp_REP_ADR_MANDANT_SEL As midetor_REP_ADR_MANDANT_SELDataTable
    
    Private relationwfp_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL As Global.System.Data.DataRelation
    
    Private relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL As Global.System.Data.DataRelation
    
    Private relationudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL As Global.System.Data.DataRelation
    
    Private relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL As Global.System.Data.DataRelation
    
    Private relationudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL As Global.System.Data.DataRelation
    
    Private relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL As Global.System.Data.DataRelation
    
    Private relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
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
            If (Not (ds.Tables("udp_REP_HAB_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_KOPF_SELDataTable(ds.Tables("udp_REP_HAB_KOPF_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_SELDataTable(ds.Tables("udp_REP_HAB_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_LOS_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_LOS_KOPF_SELDataTable(ds.Tables("udp_REP_HAB_LOS_KOPF_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_GROUP_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_GROUP_SELDataTable(ds.Tables("udp_REP_HAB_GROUP_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_JALVEVIA_IND_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_JALVEVIA_IND_SELDataTable(ds.Tables("udp_REP_HAB_JALVEVIA_IND_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_JALVEVIA_ESTPRO_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_JALVEVIA_ESTPRO_SELDataTable(ds.Tables("udp_REP_HAB_JALVEVIA_ESTPRO_SEL")))
            End If
            If (Not (ds.Tables("midetor_REP_ADR_MANDANT_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New midetor_REP_ADR_MANDANT_SELDataTable(ds.Tables("midetor_REP_ADR_MANDANT_SEL")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property udp_REP_HAB_KOPF_SEL() As udp_REP_HAB_KOPF_SELDataTable
        Get
            Return Me.tableudp_REP_HAB_KOPF_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property udp_REP_HAB_SEL() As udp_REP_HAB_SELDataTable
        Get
            Return Me.tableudp_REP_HAB_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property udp_REP_HAB_LOS_KOPF_SEL() As udp_REP_HAB_LOS_KOPF_SELDataTable
        Get
            Return Me.tableudp_REP_HAB_LOS_KOPF_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property udp_REP_HAB_GROUP_SEL() As udp_REP_HAB_GROUP_SELDataTable
        Get
            Return Me.tableudp_REP_HAB_GROUP_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property udp_REP_HAB_JALVEVIA_IND_SEL() As udp_REP_HAB_JALVEVIA_IND_SELDataTable
        Get
            Return Me.tableudp_REP_HAB_JALVEVIA_IND_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property udp_REP_HAB_JALVEVIA_ESTPRO_SEL() As udp_REP_HAB_JALVEVIA_ESTPRO_SELDataTable
        Get
            Return Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property midetor_REP_ADR_MANDANT_SEL() As midetor_REP_ADR_MANDANT_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_MANDANT_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsHAB = CType(MyBase.Clone,dsHAB)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("udp_REP_HAB_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_KOPF_SELDataTable(ds.Tables("udp_REP_HAB_KOPF_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_SELDataTable(ds.Tables("udp_REP_HAB_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_LOS_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_LOS_KOPF_SELDataTable(ds.Tables("udp_REP_HAB_LOS_KOPF_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_GROUP_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_GROUP_SELDataTable(ds.Tables("udp_REP_HAB_GROUP_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_JALVEVIA_IND_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_JALVEVIA_IND_SELDataTable(ds.Tables("udp_REP_HAB_JALVEVIA_IND_SEL")))
            End If
            If (Not (ds.Tables("udp_REP_HAB_JALVEVIA_ESTPRO_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New udp_REP_HAB_JALVEVIA_ESTPRO_SELDataTable(ds.Tables("udp_REP_HAB_JALVEVIA_ESTPRO_SEL")))
            End If
            If (Not (ds.Tables("midetor_REP_ADR_MANDANT_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New midetor_REP_ADR_MANDANT_SELDataTable(ds.Tables("midetor_REP_ADR_MANDANT_SEL")))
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableudp_REP_HAB_KOPF_SEL = CType(MyBase.Tables("udp_REP_HAB_KOPF_SEL"),udp_REP_HAB_KOPF_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tableudp_REP_HAB_KOPF_SEL) Is Nothing) Then
                Me.tableudp_REP_HAB_KOPF_SEL.InitVars
            End If
        End If
        Me.tableudp_REP_HAB_SEL = CType(MyBase.Tables("udp_REP_HAB_SEL"),udp_REP_HAB_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tableudp_REP_HAB_SEL) Is Nothing) Then
                Me.tableudp_REP_HAB_SEL.InitVars
            End If
        End If
        Me.tableudp_REP_HAB_LOS_KOPF_SEL = CType(MyBase.Tables("udp_REP_HAB_LOS_KOPF_SEL"),udp_REP_HAB_LOS_KOPF_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tableudp_REP_HAB_LOS_KOPF_SEL) Is Nothing) Then
                Me.tableudp_REP_HAB_LOS_KOPF_SEL.InitVars
            End If
        End If
        Me.tableudp_REP_HAB_GROUP_SEL = CType(MyBase.Tables("udp_REP_HAB_GROUP_SEL"),udp_REP_HAB_GROUP_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tableudp_REP_HAB_GROUP_SEL) Is Nothing) Then
                Me.tableudp_REP_HAB_GROUP_SEL.InitVars
            End If
        End If
        Me.tableudp_REP_HAB_JALVEVIA_IND_SEL = CType(MyBase.Tables("udp_REP_HAB_JALVEVIA_IND_SEL"),udp_REP_HAB_JALVEVIA_IND_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tableudp_REP_HAB_JALVEVIA_IND_SEL) Is Nothing) Then
                Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.InitVars
            End If
        End If
        Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL = CType(MyBase.Tables("udp_REP_HAB_JALVEVIA_ESTPRO_SEL"),udp_REP_HAB_JALVEVIA_ESTPRO_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL) Is Nothing) Then
                Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_MANDANT_SEL = CType(MyBase.Tables("midetor_REP_ADR_MANDANT_SEL"),midetor_REP_ADR_MANDANT_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_MANDANT_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_MANDANT_SEL.InitVars
            End If
        End If
        Me.relationwfp_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL = Me.Relations("midetor_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL")
        Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL = Me.Relations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL")
        Me.relationudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL = Me.Relations("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL")
        Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL = Me.Relations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL")
        Me.relationudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL = Me.Relations("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL")
        Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL = Me.Relations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL")
        Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL = Me.Relations("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dsHAB"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsHAB.xsd"
        Me.EnforceConstraints = false
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableudp_REP_HAB_KOPF_SEL = New udp_REP_HAB_KOPF_SELDataTable()
        MyBase.Tables.Add(Me.tableudp_REP_HAB_KOPF_SEL)
        Me.tableudp_REP_HAB_SEL = New udp_REP_HAB_SELDataTable()
        MyBase.Tables.Add(Me.tableudp_REP_HAB_SEL)
        Me.tableudp_REP_HAB_LOS_KOPF_SEL = New udp_REP_HAB_LOS_KOPF_SELDataTable()
        MyBase.Tables.Add(Me.tableudp_REP_HAB_LOS_KOPF_SEL)
        Me.tableudp_REP_HAB_GROUP_SEL = New udp_REP_HAB_GROUP_SELDataTable()
        MyBase.Tables.Add(Me.tableudp_REP_HAB_GROUP_SEL)
        Me.tableudp_REP_HAB_JALVEVIA_IND_SEL = New udp_REP_HAB_JALVEVIA_IND_SELDataTable()
        MyBase.Tables.Add(Me.tableudp_REP_HAB_JALVEVIA_IND_SEL)
        Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL = New udp_REP_HAB_JALVEVIA_ESTPRO_SELDataTable()
        MyBase.Tables.Add(Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL)
        Me.tablewfp_REP_ADR_MANDANT_SEL = New midetor_REP_ADR_MANDANT_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_MANDANT_SEL)
        Me.relationwfp_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL = New Global.System.Data.DataRelation("midetor_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL", New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_SEL.ID_HAB_KOPFColumn}, false)
        Me.Relations.Add(Me.relationwfp_REP_HAB_KOPF_SEL_midetor_REP_HAB_SEL)
        Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL = New Global.System.Data.DataRelation("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL", New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_LOS_KOPF_SEL.ID_HAB_KOPFColumn}, false)
        Me.Relations.Add(Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_LOS_KOPF_SEL)
        Me.relationudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL = New Global.System.Data.DataRelation("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL", New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_LOS_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_SEL.ID_LOS_KOPFColumn}, false)
        Me.Relations.Add(Me.relationudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_SEL)
        Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL = New Global.System.Data.DataRelation("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL", New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_GROUP_SEL.ID_HAB_KOPFColumn}, false)
        Me.Relations.Add(Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_GROUP_SEL)
        Me.relationudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL = New Global.System.Data.DataRelation("udp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL", New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_LOS_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_GROUP_SEL.ID_LOS_KOPFColumn}, false)
        Me.Relations.Add(Me.relationudp_REP_HAB_LOS_KOPF_SEL_udp_REP_HAB_GROUP_SEL)
        Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL = New Global.System.Data.DataRelation("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL", New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_JALVEVIA_IND_SEL.ID_HAB_KOPFColumn}, false)
        Me.Relations.Add(Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_IND_SEL)
        Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL = New Global.System.Data.DataRelation("udp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL", New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tableudp_REP_HAB_JALVEVIA_ESTPRO_SEL.ID_HAB_KOPFColumn}, false)
        Me.Relations.Add(Me.relationudp_REP_HAB_KOPF_SEL_udp_REP_HAB_JALVEVIA_ESTPRO_SEL)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeudp_REP_HAB_KOPF_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeudp_REP_HAB_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeudp_REP_HAB_LOS_KOPF_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeudp_REP_HAB_GROUP_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeudp_REP_HAB_JALVEVIA_IND_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeudp_REP_HAB_JALVEVIA_ESTPRO_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_ADR_MANDANT_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
End Class
