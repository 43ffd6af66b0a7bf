' Maps one consumption report to XML through XmlSerializer. It holds an identifier, consumption
' and residence details, a period, two document references and two nested lists: references to
' other consumption reports and monthly ConsumptionHistoryType entries. Values are only stored,
' never derived or checked against each other, so a coded field and its text partner may both be
' set or both be absent. The constructor creates all three collections before any use. Each
' Specified getter then lets the serializer omit its list when it is empty.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' A consumption report element.
''' </summary>
<Serializable()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute("ConsumptionReportType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 System.Xml.Serialization.XmlRootAttribute("ConsumptionReport", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class ConsumptionReportType
    ''' <summary>
    ''' Only DataAnnotations validation reads Required; it fails when Id is Nothing, while
    ''' serialization simply omits a Nothing Id.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Id As IdType

    <System.Xml.Serialization.XmlElementAttribute("ConsumptionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumptionType As ConsumptionTypeType

    <System.Xml.Serialization.XmlElementAttribute("ConsumptionTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumptionTypeCode As ConsumptionTypeCodeType

    ''' <summary>
    ''' This is a get-only collection, so deserialized Description elements are added to the
    ''' instance the constructor created.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public ReadOnly Property Description As Collection(Of DescriptionType)

    ''' <summary>
    ''' If Description.Count is 0, the serializer writes no Description element; with two entries it
    ''' writes two.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The constructor is the only place the three collections are created. Without it,
    ''' deserialization could not add items, and each Specified getter would throw on Count.
    ''' </summary>
    Public Sub New()
        Me._description = New System.Collections.ObjectModel.Collection(Of DescriptionType)
        Me._consumptionReportReference = New System.Collections.ObjectModel.Collection(Of ConsumptionReportReferenceType)
        Me._consumptionHistory = New System.Collections.ObjectModel.Collection(Of ConsumptionHistoryType)
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("TotalConsumedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TotalConsumedQuantity As TotalConsumedQuantityType

    <System.Xml.Serialization.XmlElementAttribute("BasicConsumedQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property BasicConsumedQuantity As BasicConsumedQuantityType

    <System.Xml.Serialization.XmlElementAttribute("ResidentOccupantsNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ResidentOccupantsNumeric As ResidentOccupantsNumericType

    <System.Xml.Serialization.XmlElementAttribute("ConsumersEnergyLevelCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumersEnergyLevelCode As ConsumersEnergyLevelCodeType

    <System.Xml.Serialization.XmlElementAttribute("ConsumersEnergyLevel", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ConsumersEnergyLevel As ConsumersEnergyLevelType

    <System.Xml.Serialization.XmlElementAttribute("ResidenceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ResidenceType As ResidenceTypeType

    <System.Xml.Serialization.XmlElementAttribute("ResidenceTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ResidenceTypeCode As ResidenceTypeCodeType

    <System.Xml.Serialization.XmlElementAttribute("HeatingType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property HeatingType As HeatingTypeType

    <System.Xml.Serialization.XmlElementAttribute("HeatingTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property HeatingTypeCode As HeatingTypeCodeType

    ''' <summary>
    ''' No namespace is given, so Period, both document references and the two nested lists are
    ''' written in the CommonAggregateComponents-2 namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Period")> _
    Public Property Period As PeriodType

    ''' <summary>
    ''' This and DocumentReference share DocumentReferenceType; only the element name tells them
    ''' apart in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GuidanceDocumentReference")> _
    Public Property GuidanceDocumentReference As DocumentReferenceType

    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")> _
    Public Property DocumentReference As DocumentReferenceType

    ''' <summary>
    ''' Each entry is written as its own ConsumptionReportReference element, in list order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ConsumptionReportReference")> _
    Public ReadOnly Property ConsumptionReportReference As Collection(Of ConsumptionReportReferenceType)

    ''' <summary>
    ''' This returns False for an empty list, so the serializer emits no ConsumptionReportReference
    ''' element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property ConsumptionReportReferenceSpecified As Boolean
        Get
            Return ConsumptionReportReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' This holds the monthly breakdown as ConsumptionHistoryType entries; items added here
    ''' serialize as repeated ConsumptionHistory elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ConsumptionHistory")> _
    Public ReadOnly Property ConsumptionHistory As Collection(Of ConsumptionHistoryType)

    ''' <summary>
    ''' The serializer writes ConsumptionHistory elements only when at least one entry exists.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public ReadOnly Property ConsumptionHistorySpecified As Boolean
        Get
            Return ConsumptionHistory.Count <> 0
        End Get
    End Property
End Class
