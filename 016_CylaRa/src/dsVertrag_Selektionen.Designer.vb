Option Strict Off
Option Explicit On

Partial Public Class dsVertrag_Selektionen
    Inherits Global.System.Data.DataSet
    Implements Global.DevExpress.Data.IDisplayNameProvider

    Private tablewfp_REP_VERTRAG_KOPF_SEL As wfp_REP_VERTRAG_KOPF_SELDataTable

    Private tablewfp_REP_VERTRAG_MENGEN_SEL As wfp_REP_VERTRAG_MENGEN_SELDataTable

    Private tablewfp_REP_VERTRAG_PREIS_SEL As wfp_REP_VERTRAG_PREIS_SELDataTable

    Private tablewfp_REP_ADR_Mandant_SEL As wfp_REP_ADR_Mandant_SELDataTable

    Private tablecust_wfp_REP_VERTRAG_KOPF_SEL As cust_wfp_REP_VERTRAG_KOPF_SELDataTable

    Private tablecust_wfp_REP_VERTRAG_LIEFERPLAN_SEL As cust_wfp_REP_VERTRAG_LIEFERPLAN_SELDataTable

    Private tablewfp_REP_VERTRAG_WAREN_SEL As wfp_REP_VERTRAG_WAREN_SELDataTable

    Private tablewfp_REP_VERTRAG_ABSCHLAG_SEL As wfp_REP_VERTRAG_ABSCHLAG_SELDataTable

    Private tablewfp_REP_VERTRAG_ZERT_SEL As wfp_REP_VERTRAG_ZERT_SELDataTable

    Private tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL As wfp_REP_VERTRAG_ZUGEORDNETE_SELDataTable

    Private tablewfp_REP_ADR_KUNDE_SEL As wfp_REP_ADR_KUNDE_SELDataTable

    Private tablecust_wfp_REP_VERTRAG_MENGEN_SEL As cust_wfp_REP_VERTRAG_MENGEN_SELDataTable

    Private relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_PREIS_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_MENGEN_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_Mandant_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_KOPF_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_MENGEN_SEL_cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ABSCHLAG_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZERT_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZUGEORDNETE_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_KUNDE_SEL As Global.System.Data.DataRelation

    Private relationwfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_MENGEN_SEL As Global.System.Data.DataRelation

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Friend Sub InitVars(ByVal initTable As Boolean)
        tablewfp_REP_VERTRAG_KOPF_SEL = CType(MyBase.Tables("wfp_REP_VERTRAG_KOPF_SEL"), wfp_REP_VERTRAG_KOPF_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_VERTRAG_KOPF_SEL) Is Nothing) Then
                tablewfp_REP_VERTRAG_KOPF_SEL.InitVars()
            End If
        End If
        tablewfp_REP_VERTRAG_MENGEN_SEL = CType(MyBase.Tables("wfp_REP_VERTRAG_MENGEN_SEL"), wfp_REP_VERTRAG_MENGEN_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_VERTRAG_MENGEN_SEL) Is Nothing) Then
                tablewfp_REP_VERTRAG_MENGEN_SEL.InitVars()
            End If
        End If
        tablewfp_REP_VERTRAG_PREIS_SEL = CType(MyBase.Tables("wfp_REP_VERTRAG_PREIS_SEL"), wfp_REP_VERTRAG_PREIS_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_VERTRAG_PREIS_SEL) Is Nothing) Then
                tablewfp_REP_VERTRAG_PREIS_SEL.InitVars()
            End If
        End If
        tablewfp_REP_ADR_Mandant_SEL = CType(MyBase.Tables("wfp_REP_ADR_Mandant_SEL"), wfp_REP_ADR_Mandant_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_ADR_Mandant_SEL) Is Nothing) Then
                tablewfp_REP_ADR_Mandant_SEL.InitVars()
            End If
        End If
        tablecust_wfp_REP_VERTRAG_KOPF_SEL = CType(MyBase.Tables("cust_wfp_REP_VERTRAG_KOPF_SEL"), cust_wfp_REP_VERTRAG_KOPF_SELDataTable)
        If (initTable = True) Then
            If (Not (tablecust_wfp_REP_VERTRAG_KOPF_SEL) Is Nothing) Then
                tablecust_wfp_REP_VERTRAG_KOPF_SEL.InitVars()
            End If
        End If
        tablecust_wfp_REP_VERTRAG_LIEFERPLAN_SEL = CType(MyBase.Tables("cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL"), cust_wfp_REP_VERTRAG_LIEFERPLAN_SELDataTable)
        If (initTable = True) Then
            If (Not (tablecust_wfp_REP_VERTRAG_LIEFERPLAN_SEL) Is Nothing) Then
                tablecust_wfp_REP_VERTRAG_LIEFERPLAN_SEL.InitVars()
            End If
        End If
        tablewfp_REP_VERTRAG_WAREN_SEL = CType(MyBase.Tables("wfp_REP_VERTRAG_WAREN_SEL"), wfp_REP_VERTRAG_WAREN_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_VERTRAG_WAREN_SEL) Is Nothing) Then
                tablewfp_REP_VERTRAG_WAREN_SEL.InitVars()
            End If
        End If
        tablewfp_REP_VERTRAG_ABSCHLAG_SEL = CType(MyBase.Tables("wfp_REP_VERTRAG_ABSCHLAG_SEL"), wfp_REP_VERTRAG_ABSCHLAG_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_VERTRAG_ABSCHLAG_SEL) Is Nothing) Then
                tablewfp_REP_VERTRAG_ABSCHLAG_SEL.InitVars()
            End If
        End If
        tablewfp_REP_VERTRAG_ZERT_SEL = CType(MyBase.Tables("wfp_REP_VERTRAG_ZERT_SEL"), wfp_REP_VERTRAG_ZERT_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_VERTRAG_ZERT_SEL) Is Nothing) Then
                tablewfp_REP_VERTRAG_ZERT_SEL.InitVars()
            End If
        End If
        tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL = CType(MyBase.Tables("wfp_REP_VERTRAG_ZUGEORDNETE_SEL"), wfp_REP_VERTRAG_ZUGEORDNETE_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL) Is Nothing) Then
                tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.InitVars()
            End If
        End If
        tablewfp_REP_ADR_KUNDE_SEL = CType(MyBase.Tables("wfp_REP_ADR_KUNDE_SEL"), wfp_REP_ADR_KUNDE_SELDataTable)
        If (initTable = True) Then
            If (Not (tablewfp_REP_ADR_KUNDE_SEL) Is Nothing) Then
                tablewfp_REP_ADR_KUNDE_SEL.InitVars()
            End If
        End If
        tablecust_wfp_REP_VERTRAG_MENGEN_SEL = CType(MyBase.Tables("cust_wfp_REP_VERTRAG_MENGEN_SEL"), cust_wfp_REP_VERTRAG_MENGEN_SELDataTable)
        If (initTable = True) Then
            If (Not (tablecust_wfp_REP_VERTRAG_MENGEN_SEL) Is Nothing) Then
                tablecust_wfp_REP_VERTRAG_MENGEN_SEL.InitVars()
            End If
        End If
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_PREIS_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_PREIS_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_MENGEN_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_MENGEN_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_Mandant_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_Mandant_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_KOPF_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_KOPF_SEL")
        Me.relationwfp_REP_VERTRAG_MENGEN_SEL_cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL = Me.Relations("wfp_REP_VERTRAG_MENGEN_SEL_cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ABSCHLAG_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ABSCHLAG_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZERT_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZERT_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZUGEORDNETE_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZUGEORDNETE_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_KUNDE_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_KUNDE_SEL")
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_MENGEN_SEL = Me.Relations("wfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_MENGEN_SEL")
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Sub InitClass()
        Me.DataSetName = "dsVertrag_Selektionen"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsVertrag_Selektionen.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("de")
        Me.EnforceConstraints = False
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablewfp_REP_VERTRAG_KOPF_SEL = New wfp_REP_VERTRAG_KOPF_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_VERTRAG_KOPF_SEL)
        Me.tablewfp_REP_VERTRAG_MENGEN_SEL = New wfp_REP_VERTRAG_MENGEN_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_VERTRAG_MENGEN_SEL)
        Me.tablewfp_REP_VERTRAG_PREIS_SEL = New wfp_REP_VERTRAG_PREIS_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_VERTRAG_PREIS_SEL)
        Me.tablewfp_REP_ADR_Mandant_SEL = New wfp_REP_ADR_Mandant_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_Mandant_SEL)
        Me.tablecust_wfp_REP_VERTRAG_KOPF_SEL = New cust_wfp_REP_VERTRAG_KOPF_SELDataTable()
        MyBase.Tables.Add(Me.tablecust_wfp_REP_VERTRAG_KOPF_SEL)
        Me.tablecust_wfp_REP_VERTRAG_LIEFERPLAN_SEL = New cust_wfp_REP_VERTRAG_LIEFERPLAN_SELDataTable()
        MyBase.Tables.Add(Me.tablecust_wfp_REP_VERTRAG_LIEFERPLAN_SEL)
        Me.tablewfp_REP_VERTRAG_WAREN_SEL = New wfp_REP_VERTRAG_WAREN_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_VERTRAG_WAREN_SEL)
        Me.tablewfp_REP_VERTRAG_ABSCHLAG_SEL = New wfp_REP_VERTRAG_ABSCHLAG_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_VERTRAG_ABSCHLAG_SEL)
        Me.tablewfp_REP_VERTRAG_ZERT_SEL = New wfp_REP_VERTRAG_ZERT_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_VERTRAG_ZERT_SEL)
        Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL = New wfp_REP_VERTRAG_ZUGEORDNETE_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL)
        Me.tablewfp_REP_ADR_KUNDE_SEL = New wfp_REP_ADR_KUNDE_SELDataTable()
        MyBase.Tables.Add(Me.tablewfp_REP_ADR_KUNDE_SEL)
        Me.tablecust_wfp_REP_VERTRAG_MENGEN_SEL = New cust_wfp_REP_VERTRAG_MENGEN_SELDataTable()
        MyBase.Tables.Add(Me.tablecust_wfp_REP_VERTRAG_MENGEN_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_PREIS_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_PREIS_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_PREIS_SEL.ID_VERTRAGColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_PREIS_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_MENGEN_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_MENGEN_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_MENGEN_SEL.ID_VERTRAGColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_MENGEN_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_Mandant_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_Mandant_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_MANDANTColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_Mandant_SEL.IDColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_Mandant_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_KOPF_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_KOPF_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablecust_wfp_REP_VERTRAG_KOPF_SEL.ID_RECH_KOPFColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_KOPF_SEL)
        Me.relationwfp_REP_VERTRAG_MENGEN_SEL_cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_MENGEN_SEL_cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_MENGEN_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablecust_wfp_REP_VERTRAG_LIEFERPLAN_SEL.ID_VERTRAG_MENGENColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_MENGEN_SEL_cust_wfp_REP_VERTRAG_LIEFERPLAN_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_WAREN_SEL.ID_VERTRAG_KOPFColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_WAREN_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ABSCHLAG_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ABSCHLAG_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_ABSCHLAG_SEL.ID_VERTRAG_KOPFColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ABSCHLAG_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZERT_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZERT_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_ZERT_SEL.ID_VERTRAG_KOPFColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZERT_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZUGEORDNETE_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZUGEORDNETE_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_ZUGEORDNETE_SEL.ID_VERTRAG_KOPF_KVColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_VERTRAG_ZUGEORDNETE_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_KUNDE_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_KUNDE_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.ID_KUNDEColumn}, New Global.System.Data.DataColumn() {Me.tablewfp_REP_ADR_KUNDE_SEL.IDColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_wfp_REP_ADR_KUNDE_SEL)
        Me.relationwfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_MENGEN_SEL = New Global.System.Data.DataRelation("wfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_MENGEN_SEL", New Global.System.Data.DataColumn() {Me.tablewfp_REP_VERTRAG_KOPF_SEL.IDColumn}, New Global.System.Data.DataColumn() {Me.tablecust_wfp_REP_VERTRAG_MENGEN_SEL.ID_VERTRAGColumn}, False)
        Me.Relations.Add(Me.relationwfp_REP_VERTRAG_KOPF_SEL_cust_wfp_REP_VERTRAG_MENGEN_SEL)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_VERTRAG_KOPF_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_VERTRAG_MENGEN_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_VERTRAG_PREIS_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_Mandant_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializecust_wfp_REP_VERTRAG_KOPF_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializecust_wfp_REP_VERTRAG_LIEFERPLAN_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_VERTRAG_WAREN_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_VERTRAG_ABSCHLAG_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_VERTRAG_ZERT_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_VERTRAG_ZUGEORDNETE_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializewfp_REP_ADR_KUNDE_SEL() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Private Function ShouldSerializecust_wfp_REP_VERTRAG_MENGEN_SEL() As Boolean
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
        Dim ds As dsVertrag_Selektionen = New dsVertrag_Selektionen()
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

    Public Function GetDataSourceDisplayName() As String Implements Global.DevExpress.Data.IDisplayNameProvider.GetDataSourceDisplayName
        Return "dsVertrag_Selektion"
    End Function

    Public Function GetFieldDisplayName(ByVal fieldAccessors() As String) As String Implements Global.DevExpress.Data.IDisplayNameProvider.GetFieldDisplayName
        Dim path As String = fieldAccessors(0)
        If (path.StartsWith("wfp_REP_VERTRAG_KOPF_SEL")) Then
            Return fieldAccessors(fieldAccessors.Length - 1)
        End If
        Return Nothing
    End Function
End Class
