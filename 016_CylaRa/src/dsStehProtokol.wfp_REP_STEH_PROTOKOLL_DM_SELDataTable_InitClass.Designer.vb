Option Strict Off
Option Explicit On

Partial Public Class dsStehProtokol
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_STEH_PROTOKOLL_DM_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_STEH_PROTOKOLL_DM_SELRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_STEH_PROTOKOLL_DM_SELRowChanging As wfp_REP_STEH_PROTOKOLL_DM_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_STEH_PROTOKOLL_DM_SELRowChanged As wfp_REP_STEH_PROTOKOLL_DM_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnID_STEH_PROTOKOLL_KOPF = New Global.System.Data.DataColumn("ID_STEH_PROTOKOLL_KOPF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID_STEH_PROTOKOLL_KOPF)
            Me.columnHA = New Global.System.Data.DataColumn("HA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHA)
            Me.columnSTUFE_1_KUBATUR = New Global.System.Data.DataColumn("STUFE_1_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_1_KUBATUR)
            Me.columnSTUFE_1_STUCK = New Global.System.Data.DataColumn("STUFE_1_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_1_STUCK)
            Me.columnSTUFE_2_KUBATUR = New Global.System.Data.DataColumn("STUFE_2_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_2_KUBATUR)
            Me.columnSTUFE_2_STUCK = New Global.System.Data.DataColumn("STUFE_2_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_2_STUCK)
            Me.columnSTUFE_3_KUBATUR = New Global.System.Data.DataColumn("STUFE_3_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_3_KUBATUR)
            Me.columnSTUFE_3_STUCK = New Global.System.Data.DataColumn("STUFE_3_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_3_STUCK)
            Me.columnSTUFE_4_KUBATUR = New Global.System.Data.DataColumn("STUFE_4_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_4_KUBATUR)
            Me.columnSTUFE_4_STUCK = New Global.System.Data.DataColumn("STUFE_4_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_4_STUCK)
            Me.columnSTUFE_5_KUBATUR = New Global.System.Data.DataColumn("STUFE_5_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_5_KUBATUR)
            Me.columnSTUFE_5_STUCK = New Global.System.Data.DataColumn("STUFE_5_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_5_STUCK)
            Me.columnSTUFE_6_KUBATUR = New Global.System.Data.DataColumn("STUFE_6_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_6_KUBATUR)
            Me.columnSTUFE_6_STUCK = New Global.System.Data.DataColumn("STUFE_6_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_6_STUCK)
            Me.columnSTUFE_7_KUBATUR = New Global.System.Data.DataColumn("STUFE_7_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_7_KUBATUR)
            Me.columnSTUFE_7_STUCK = New Global.System.Data.DataColumn("STUFE_7_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_7_STUCK)
            Me.columnSTUFE_8_KUBATUR = New Global.System.Data.DataColumn("STUFE_8_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_8_KUBATUR)
            Me.columnSTUFE_8_STUCK = New Global.System.Data.DataColumn("STUFE_8_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_8_STUCK)
            Me.columnSTUFE_9_KUBATUR = New Global.System.Data.DataColumn("STUFE_9_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_9_KUBATUR)
            Me.columnSTUFE_9_STUCK = New Global.System.Data.DataColumn("STUFE_9_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_9_STUCK)
            Me.columnSTUFE_10_KUBATUR = New Global.System.Data.DataColumn("STUFE_10_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_10_KUBATUR)
            Me.columnSTUFE_10_STUCK = New Global.System.Data.DataColumn("STUFE_10_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_10_STUCK)
            Me.columnSTUFE_11_KUBATUR = New Global.System.Data.DataColumn("STUFE_11_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_11_KUBATUR)
            Me.columnSTUFE_11_STUCK = New Global.System.Data.DataColumn("STUFE_11_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_11_STUCK)
            Me.columnSTUFE_12_KUBATUR = New Global.System.Data.DataColumn("STUFE_12_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_12_KUBATUR)
            Me.columnSTUFE_12_STUCK = New Global.System.Data.DataColumn("STUFE_12_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_12_STUCK)
            Me.columnSTUFE_13_KUBATUR = New Global.System.Data.DataColumn("STUFE_13_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_13_KUBATUR)
            Me.columnSTUFE_13_STUCK = New Global.System.Data.DataColumn("STUFE_13_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_13_STUCK)
            Me.columnSTUFE_14_KUBATUR = New Global.System.Data.DataColumn("STUFE_14_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_14_KUBATUR)
            Me.columnSTUFE_14_STUCK = New Global.System.Data.DataColumn("STUFE_14_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_14_STUCK)
            Me.columnSTUFE_15_KUBATUR = New Global.System.Data.DataColumn("STUFE_15_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_15_KUBATUR)
            Me.columnSTUFE_15_STUCK = New Global.System.Data.DataColumn("STUFE_15_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_15_STUCK)
            Me.columnSTUFE_16_KUBATUR = New Global.System.Data.DataColumn("STUFE_16_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_16_KUBATUR)
            Me.columnSTUFE_16_STUCK = New Global.System.Data.DataColumn("STUFE_16_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_16_STUCK)
            Me.columnSTUFE_17_KUBATUR = New Global.System.Data.DataColumn("STUFE_17_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_17_KUBATUR)
            Me.columnSTUFE_17_STUCK = New Global.System.Data.DataColumn("STUFE_17_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_17_STUCK)
            Me.columnSTUFE_18_KUBATUR = New Global.System.Data.DataColumn("STUFE_18_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_18_KUBATUR)
            Me.columnSTUFE_18_STUCK = New Global.System.Data.DataColumn("STUFE_18_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_18_STUCK)
            Me.columnSTUFE_19_KUBATUR = New Global.System.Data.DataColumn("STUFE_19_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_19_KUBATUR)
            Me.columnSTUFE_19_STUCK = New Global.System.Data.DataColumn("STUFE_19_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_19_STUCK)
            Me.columnSTUFE_20_KUBATUR = New Global.System.Data.DataColumn("STUFE_20_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_20_KUBATUR)
            Me.columnSTUFE_20_STUCK = New Global.System.Data.DataColumn("STUFE_20_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_20_STUCK)
            Me.columnSTUFE_21_KUBATUR = New Global.System.Data.DataColumn("STUFE_21_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_21_KUBATUR)
            Me.columnSTUFE_21_STUCK = New Global.System.Data.DataColumn("STUFE_21_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_21_STUCK)
            Me.columnSTUFE_22_KUBATUR = New Global.System.Data.DataColumn("STUFE_22_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_22_KUBATUR)
            Me.columnSTUFE_22_STUCK = New Global.System.Data.DataColumn("STUFE_22_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_22_STUCK)
            Me.columnSTUFE_23_KUBATUR = New Global.System.Data.DataColumn("STUFE_23_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_23_KUBATUR)
            Me.columnSTUFE_23_STUCK = New Global.System.Data.DataColumn("STUFE_23_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_23_STUCK)
            Me.columnSTUFE_24_KUBATUR = New Global.System.Data.DataColumn("STUFE_24_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_24_KUBATUR)
            Me.columnSTUFE_24_STUCK = New Global.System.Data.DataColumn("STUFE_24_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTUFE_24_STUCK)
            Me.columnSUM_STUCK = New Global.System.Data.DataColumn("SUM_STUCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_STUCK)
            Me.columnSUM_KUBATUR = New Global.System.Data.DataColumn("SUM_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUM_KUBATUR)
            Me.columnAVG_KUBATUR = New Global.System.Data.DataColumn("AVG_KUBATUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVG_KUBATUR)
            Me.columnAVG_DM = New Global.System.Data.DataColumn("AVG_DM", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVG_DM)
            Me.columnID_STEH_PROTOKOLL_KOPF.AllowDBNull = false
            Me.columnHA.AllowDBNull = false
            Me.columnHA.MaxLength = 10
            Me.columnSTUFE_1_KUBATUR.ReadOnly = true
            Me.columnSTUFE_1_STUCK.ReadOnly = true
            Me.columnSTUFE_2_KUBATUR.ReadOnly = true
            Me.columnSTUFE_2_STUCK.ReadOnly = true
            Me.columnSTUFE_3_KUBATUR.ReadOnly = true
            Me.columnSTUFE_3_STUCK.ReadOnly = true
            Me.columnSTUFE_4_KUBATUR.ReadOnly = true
            Me.columnSTUFE_4_STUCK.ReadOnly = true
            Me.columnSTUFE_5_KUBATUR.ReadOnly = true
            Me.columnSTUFE_5_STUCK.ReadOnly = true
            Me.columnSTUFE_6_KUBATUR.ReadOnly = true
            Me.columnSTUFE_6_STUCK.ReadOnly = true
            Me.columnSTUFE_7_KUBATUR.ReadOnly = true
            Me.columnSTUFE_7_STUCK.ReadOnly = true
            Me.columnSTUFE_8_KUBATUR.ReadOnly = true
            Me.columnSTUFE_8_STUCK.ReadOnly = true
            Me.columnSTUFE_9_KUBATUR.ReadOnly = true
            Me.columnSTUFE_9_STUCK.ReadOnly = true
            Me.columnSTUFE_10_KUBATUR.ReadOnly = true
            Me.columnSTUFE_10_STUCK.ReadOnly = true
            Me.columnSTUFE_11_KUBATUR.ReadOnly = true
            Me.columnSTUFE_11_STUCK.ReadOnly = true
            Me.columnSTUFE_12_KUBATUR.ReadOnly = true
            Me.columnSTUFE_12_STUCK.ReadOnly = true
            Me.columnSTUFE_13_KUBATUR.ReadOnly = true
            Me.columnSTUFE_13_STUCK.ReadOnly = true
            Me.columnSTUFE_14_KUBATUR.ReadOnly = true
            Me.columnSTUFE_14_STUCK.ReadOnly = true
            Me.columnSTUFE_15_KUBATUR.ReadOnly = true
            Me.columnSTUFE_15_STUCK.ReadOnly = true
            Me.columnSTUFE_16_KUBATUR.ReadOnly = true
            Me.columnSTUFE_16_STUCK.ReadOnly = true
            Me.columnSTUFE_17_KUBATUR.ReadOnly = true
            Me.columnSTUFE_17_STUCK.ReadOnly = true
            Me.columnSTUFE_18_KUBATUR.ReadOnly = true
            Me.columnSTUFE_18_STUCK.ReadOnly = true
            Me.columnSTUFE_19_KUBATUR.ReadOnly = true
            Me.columnSTUFE_19_STUCK.ReadOnly = true
            Me.columnSTUFE_20_KUBATUR.ReadOnly = true
            Me.columnSTUFE_20_STUCK.ReadOnly = true
            Me.columnSTUFE_21_KUBATUR.ReadOnly = true
            Me.columnSTUFE_21_STUCK.ReadOnly = true
            Me.columnSTUFE_22_KUBATUR.ReadOnly = true
            Me.columnSTUFE_22_STUCK.ReadOnly = true
            Me.columnSTUFE_23_KUBATUR.ReadOnly = true
            Me.columnSTUFE_23_STUCK.ReadOnly = true
            Me.columnSTUFE_24_KUBATUR.ReadOnly = true
            Me.columnSTUFE_24_STUCK.ReadOnly = true
            Me.columnSUM_STUCK.ReadOnly = true
            Me.columnSUM_KUBATUR.ReadOnly = true
            Me.columnAVG_KUBATUR.ReadOnly = true
            Me.columnAVG_DM.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Newwfp_REP_STEH_PROTOKOLL_DM_SELRow() As wfp_REP_STEH_PROTOKOLL_DM_SELRow
            Return CType(Me.NewRow,wfp_REP_STEH_PROTOKOLL_DM_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New wfp_REP_STEH_PROTOKOLL_DM_SELRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(wfp_REP_STEH_PROTOKOLL_DM_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_DM_SELRowChangedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_DM_SELRowChanged(Me, New wfp_REP_STEH_PROTOKOLL_DM_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_DM_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_DM_SELRowChangingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_DM_SELRowChanging(Me, New wfp_REP_STEH_PROTOKOLL_DM_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_DM_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_DM_SELRowDeletedEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_DM_SELRowDeleted(Me, New wfp_REP_STEH_PROTOKOLL_DM_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_DM_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.wfp_REP_STEH_PROTOKOLL_DM_SELRowDeletingEvent) Is Nothing) Then
                RaiseEvent wfp_REP_STEH_PROTOKOLL_DM_SELRowDeleting(Me, New wfp_REP_STEH_PROTOKOLL_DM_SELRowChangeEvent(CType(e.Row,wfp_REP_STEH_PROTOKOLL_DM_SELRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Removewfp_REP_STEH_PROTOKOLL_DM_SELRow(ByVal row As wfp_REP_STEH_PROTOKOLL_DM_SELRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsStehProtokol = New dsStehProtokol()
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
            attribute2.FixedValue = "wfp_REP_STEH_PROTOKOLL_DM_SELDataTable"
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
    
End Class
