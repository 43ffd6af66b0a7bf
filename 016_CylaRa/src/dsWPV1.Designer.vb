Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsWPV1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsWPV1
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider
    
    Private tablewfp_REP_WPV_KOPF_SEL As wfp_REP_WPV_KOPF_SELDataTable
    
    Private tablewfp_REP_WPV_NACHWEIS_SEL As wfp_REP_WPV_NACHWEIS_SELDataTable
    
    Private tablewfp_REP_WPV_PLAN_SEL As wfp_REP_WPV_PLAN_SELDataTable
    
    Private tablewfp_REP_WPV_T_GEMARKUNG_SEL As wfp_REP_WPV_T_GEMARKUNG_SELDataTable
    
    Private tablewfp_REP_WPV_T_QUASATOR_SEL As wfp_REP_WPV_T_QUASATOR_SELDataTable
    
    Private tablewfp_REP_ADR_Mandant_SEL As wfp_REP_ADR_Mandant_SELDataTable
    
    Private relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_NACHWEIS_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_GEMARKUNG_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_QUASATOR_SEL As Global.System.Data.DataRelation
    
    Private relationwfp_REP_WPV_KOPF_SEL_wfp_REP_ADR_Mandant_SEL As Global.System.Data.DataRelation
    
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
            If (Not (ds.Tables("wfp_REP_WPV_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_KOPF_SELDataTable(ds.Tables("wfp_REP_WPV_KOPF_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_WPV_NACHWEIS_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_NACHWEIS_SELDataTable(ds.Tables("wfp_REP_WPV_NACHWEIS_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_WPV_PLAN_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_PLAN_SELDataTable(ds.Tables("wfp_REP_WPV_PLAN_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_WPV_T_GEMARKUNG_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_T_GEMARKUNG_SELDataTable(ds.Tables("wfp_REP_WPV_T_GEMARKUNG_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_WPV_T_QUASATOR_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_T_QUASATOR_SELDataTable(ds.Tables("wfp_REP_WPV_T_QUASATOR_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_Mandant_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_Mandant_SELDataTable(ds.Tables("wfp_REP_ADR_Mandant_SEL")))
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
    Public ReadOnly Property wfp_REP_WPV_KOPF_SEL() As wfp_REP_WPV_KOPF_SELDataTable
        Get
            Return Me.tablewfp_REP_WPV_KOPF_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_WPV_NACHWEIS_SEL() As wfp_REP_WPV_NACHWEIS_SELDataTable
        Get
            Return Me.tablewfp_REP_WPV_NACHWEIS_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_WPV_PLAN_SEL() As wfp_REP_WPV_PLAN_SELDataTable
        Get
            Return Me.tablewfp_REP_WPV_PLAN_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_WPV_T_GEMARKUNG_SEL() As wfp_REP_WPV_T_GEMARKUNG_SELDataTable
        Get
            Return Me.tablewfp_REP_WPV_T_GEMARKUNG_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_WPV_T_QUASATOR_SEL() As wfp_REP_WPV_T_QUASATOR_SELDataTable
        Get
            Return Me.tablewfp_REP_WPV_T_QUASATOR_SEL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property wfp_REP_ADR_Mandant_SEL() As wfp_REP_ADR_Mandant_SELDataTable
        Get
            Return Me.tablewfp_REP_ADR_Mandant_SEL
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
        Dim cln As dsWPV1 = CType(MyBase.Clone,dsWPV1)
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
            If (Not (ds.Tables("wfp_REP_WPV_KOPF_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_KOPF_SELDataTable(ds.Tables("wfp_REP_WPV_KOPF_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_WPV_NACHWEIS_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_NACHWEIS_SELDataTable(ds.Tables("wfp_REP_WPV_NACHWEIS_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_WPV_PLAN_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_PLAN_SELDataTable(ds.Tables("wfp_REP_WPV_PLAN_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_WPV_T_GEMARKUNG_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_T_GEMARKUNG_SELDataTable(ds.Tables("wfp_REP_WPV_T_GEMARKUNG_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_WPV_T_QUASATOR_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_WPV_T_QUASATOR_SELDataTable(ds.Tables("wfp_REP_WPV_T_QUASATOR_SEL")))
            End If
            If (Not (ds.Tables("wfp_REP_ADR_Mandant_SEL")) Is Nothing) Then
                MyBase.Tables.Add(New wfp_REP_ADR_Mandant_SELDataTable(ds.Tables("wfp_REP_ADR_Mandant_SEL")))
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
    Friend Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Friend Sub InitVars(ByVal initTable As Boolean)
        Me.tablewfp_REP_WPV_KOPF_SEL = CType(MyBase.Tables("wfp_REP_WPV_KOPF_SEL"),wfp_REP_WPV_KOPF_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_WPV_KOPF_SEL) Is Nothing) Then
                Me.tablewfp_REP_WPV_KOPF_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_WPV_NACHWEIS_SEL = CType(MyBase.Tables("wfp_REP_WPV_NACHWEIS_SEL"),wfp_REP_WPV_NACHWEIS_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_WPV_NACHWEIS_SEL) Is Nothing) Then
                Me.tablewfp_REP_WPV_NACHWEIS_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_WPV_PLAN_SEL = CType(MyBase.Tables("wfp_REP_WPV_PLAN_SEL"),wfp_REP_WPV_PLAN_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_WPV_PLAN_SEL) Is Nothing) Then
                Me.tablewfp_REP_WPV_PLAN_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_WPV_T_GEMARKUNG_SEL = CType(MyBase.Tables("wfp_REP_WPV_T_GEMARKUNG_SEL"),wfp_REP_WPV_T_GEMARKUNG_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_WPV_T_GEMARKUNG_SEL) Is Nothing) Then
                Me.tablewfp_REP_WPV_T_GEMARKUNG_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_WPV_T_QUASATOR_SEL = CType(MyBase.Tables("wfp_REP_WPV_T_QUASATOR_SEL"),wfp_REP_WPV_T_QUASATOR_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_WPV_T_QUASATOR_SEL) Is Nothing) Then
                Me.tablewfp_REP_WPV_T_QUASATOR_SEL.InitVars
            End If
        End If
        Me.tablewfp_REP_ADR_Mandant_SEL = CType(MyBase.Tables("wfp_REP_ADR_Mandant_SEL"),wfp_REP_ADR_Mandant_SELDataTable)
        If (initTable = true) Then
            If (Not (Me.tablewfp_REP_ADR_Mandant_SEL) Is Nothing) Then
                Me.tablewfp_REP_ADR_Mandant_SEL.InitVars
            End If
        End If
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_NACHWEIS_SEL = Me.Relations("wfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_NACHWEIS_SEL")
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL = Me.Relations("wfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL")
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_GEMARKUNG_SEL = Me.Relations("wfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_GEMARKUNG_SEL")
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_QUASATOR_SEL = Me.Relations("wfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_QUASATOR_SEL")
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_ADR_Mandant_SEL = Me.Relations("wfp_REP_WPV_KOPF_SEL_wfp_REP_ADR_Mandant_SEL")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dsWPV1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsWPV1.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("de")
        Me.EnforceConstraints = false
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablewfp_REP_WPV_KOPF_SEL = New wfp_REP_WPV_KOPF_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_WPV_KOPF_SEL)
        Me.tablewfp_REP_WPV_NACHWEIS_SEL = New wfp_REP_WPV_NACHWEIS_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_WPV_NACHWEIS_SEL)
        Me.tablewfp_REP_WPV_PLAN_SEL = New wfp_REP_WPV_PLAN_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_WPV_PLAN_SEL)
        Me.tablewfp_REP_WPV_T_GEMARKUNG_SEL = New wfp_REP_WPV_T_GEMARKUNG_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_WPV_T_GEMARKUNG_SEL)
        Me.tablewfp_REP_WPV_T_QUASATOR_SEL = New wfp_REP_WPV_T_QUASATOR_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_WPV_T_QUASATOR_SEL)
        Me.tablewfp_REP_ADR_Mandant_SEL = New wfp_REP_ADR_Mandant_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_Mandant_SEL)
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_NACHWEIS_SEL = New Global.System.Data.DataRelation("wfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_NACHWEIS_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_NACHWEIS_SEL.ID_WPV_KOPFColumn}, false)
        Me.Relations.Add(Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_NACHWEIS_SEL)
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL = New Global.System.Data.DataRelation("wfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_PLAN_SEL.ID_WPV_KOPFColumn}, false)
        Me.Relations.Add(Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_PLAN_SEL)
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_GEMARKUNG_SEL = New Global.System.Data.DataRelation("wfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_GEMARKUNG_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_T_GEMARKUNG_SEL.WPV_KOPF_IDColumn}, false)
        Me.Relations.Add(Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_GEMARKUNG_SEL)
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_QUASATOR_SEL = New Global.System.Data.DataRelation("wfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_QUASATOR_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_T_QUASATOR_SEL.WPV_KOPF_IDColumn}, false)
        Me.Relations.Add(Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_WPV_T_QUASATOR_SEL)
        Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_ADR_Mandant_SEL = New Global.System.Data.DataRelation("wfp_REP_WPV_KOPF_SEL_wfp_REP_ADR_Mandant_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_WPV_KOPF_SEL.ID_ADR_MANDANTColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_Mandant_SEL.IDColumn}, false)
        Me.Relations.Add(Me.relationwfp_REP_WPV_KOPF_SEL_wfp_REP_ADR_Mandant_SEL)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_WPV_KOPF_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_WPV_NACHWEIS_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_WPV_PLAN_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_WPV_T_GEMARKUNG_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_WPV_T_QUASATOR_SEL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
    Private Function ShouldSerializewfp_REP_ADR_Mandant_SEL() As Boolean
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
        Dim ds As dsWPV1 = New dsWPV1()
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
    
    Public Function GetDataSourceDisplayName() As String Implements Global.DevExpress.Data.IDisplayNameProvider.GetDataSourceDisplayName
        Return "dsWPV1"
    End Function
    
    Public Function GetFieldDisplayName(ByVal fieldAccessors() As String) As String Implements Global.DevExpress.Data.IDisplayNameProvider.GetFieldDisplayName
        If fieldAccessors(0).StartsWith("wfp_REP_WPV_KOPF_SEL") = False Then
            Return Nothing
        End If
        Return fieldAccessors(fieldAccessors.Length - 1)
    End Function
End Class
