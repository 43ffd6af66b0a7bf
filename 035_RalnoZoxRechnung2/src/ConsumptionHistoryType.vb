' Carries one consumption history entry for XML mapping with XmlSerializer. Each property becomes
' a child element: the basic values go in the CommonBasicComponents-2 namespace, and Period goes
' in the class's own aggregate namespace. Values are only stored, never computed or cross-checked.
' The constructor creates the Description collection, which DescriptionSpecified reads to decide
' whether any Description element is written.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' An historical consumption monthly break down. 
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ConsumptionHistoryType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ConsumptionHistory", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class ConsumptionHistoryType
    <System.Xml.Serialization.XmlElementAttribute("MeterNumber", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property MeterNumber As MeterNumberType

    ''' <summary>
    ''' Required is read by DataAnnotations validation, not by XmlSerializer. QuantityType is not a
    ''' string, so validation fails only when Quantity is Nothing.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Quantity As QuantityType

    <System.Xml.Serialization.XmlElementAttribute("Amount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Amount As AmountType

    <System.Xml.Serialization.XmlElementAttribute("ConsumptionLevelCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumptionLevelCode As ConsumptionLevelCodeType

    <System.Xml.Serialization.XmlElementAttribute("ConsumptionLevel", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumptionLevel As ConsumptionLevelType

    ''' <summary>
    ''' There is no setter, so on deserialization the serializer adds each Description element to
    ''' this existing collection; it must not be Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public ReadOnly Property Description As Collection(Of DescriptionType)

    ''' <summary>
    ''' XmlSerializer checks a member named like the property plus Specified. With zero descriptions
    ''' this returns False and no Description element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("Period")> _
    Public Property Period As PeriodType

    Public Sub New()
        ' This must run before the serializer fills the collection or DescriptionSpecified reads
        ' Count; otherwise both would hit Nothing.
        Me._description = New System.Collections.ObjectModel.Collection(Of DescriptionType)
    End Sub
End Class
