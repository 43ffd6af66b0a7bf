' Maps five XML element types from the CommonAggregateComponents-2 namespace onto .NET classes, so
' that XmlSerializer can read and write them: transaction conditions, hazardous items, secondary
' hazards, item properties and item property groups. Each class keeps its state only in private
' fields, and public properties carry the XmlElement names and namespaces. Objects nest through
' those properties: HazardousItemType holds a collection of SecondaryHazardType, and
' ItemPropertyType holds a collection of ItemPropertyGroupType. Repeating children live in
' collections created with each instance, so callers fill them with Add rather than assigning
' them. No call order is needed apart from building the object graph before serializing it.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' Maps the TransactionConditionsType type, and its TransactionConditions root element, both in the
''' CommonAggregateComponents-2 namespace. Serializable allows the fields to go through .NET runtime
''' serialization as well as XML. DebuggerStepThrough makes the debugger step over these accessors,
''' and DesignerCategory "code" keeps the class in the code editor instead of a designer.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable()>
<DebuggerStepThrough()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute("TransactionConditionsType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRootAttribute("TransactionConditions", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TransactionConditionsType

    ''' <summary>
    ''' Single-valued children are reference fields that start as Nothing, and XmlSerializer writes
    ''' no element for a property that is Nothing, so an unset Id simply does not appear in the
    ''' output.
    ''' </summary>
    Private _Id As IdType

    Private _ActionCode As ActionCodeType

    ''' <summary>
    ''' Created when the instance is created, so the Description getter and DescriptionSpecified can
    ''' count items without a null check. The XML form comes only from the public Description
    ''' property, not from this private field.
    ''' </summary>
    <XmlIgnore>
    Private _description As New Collections.ObjectModel.Collection(Of DescriptionType)

    <XmlIgnore>
    Private _documentReference As New Collections.ObjectModel.Collection(Of DocumentReferenceType)

    ''' <summary>
    ''' The child element is named ID and is qualified with the CommonBasicComponents-2 namespace,
    ''' while the enclosing type belongs to CommonAggregateComponents-2. Both namespaces must match
    ''' the incoming XML, or XmlSerializer skips the element and leaves the property Nothing.
    ''' </summary>
    <XmlElement("ID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property

    <XmlElement("ActionCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ActionCode() As ActionCodeType
        Get
            Return Me._ActionCode
        End Get
        Set(value As ActionCodeType)
            Me._ActionCode = value
        End Set
    End Property

    ''' <summary>
    ''' Each item in the collection is written as its own sibling Description element, with no
    ''' wrapping element. The setter is private, so XmlSerializer reads by calling the getter and
    ''' adding each parsed element to the existing collection, and callers do the same with Add.
    ''' </summary>
    <XmlElement("Description",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer checks a public Boolean named after the property plus Specified before writing
    ''' that property. Here it is computed and read-only: with 0 descriptions it returns False and
    ''' no Description element is written, and with 2 it returns True and two elements are written.
    ''' Deserializing cannot set it, so it only follows the collection's count.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return (Me.Description.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' No Namespace is given, so these elements take the namespace of the enclosing XmlType,
    ''' CommonAggregateComponents-2. That fits an aggregate child, whereas basic values such as ID
    ''' name CommonBasicComponents-2 explicitly.
    ''' </summary>
    <XmlElement("DocumentReference")>
    Public Property DocumentReference() As Collections.ObjectModel.Collection(Of DocumentReferenceType)
        Get
            Return Me._documentReference
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of DocumentReferenceType))
            Me._documentReference = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property DocumentReferenceSpecified As Boolean
        Get
            Return (Me.DocumentReference.Count <> 0)
        End Get
    End Property

End Class


''' <summary>
''' Maps the HazardousItemType type and its HazardousItem root element. It mixes basic values
''' (codes, identifiers, measures, a quantity) with aggregates (a contact party, secondary hazards,
''' transit details, temperatures). Of its twenty properties, four are collections, and each of
''' those has a matching Specified flag.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable()>
<DebuggerStepThrough()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute("HazardousItemType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRootAttribute("HazardousItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class HazardousItemType

    Private _Id As IdType

    Private _PlacardNotation As PlacardNotationType

    Private _PlacardEndorsement As PlacardEndorsementType

    ''' <summary>
    ''' Starts empty, so AdditionalInformationSpecified is False until a caller adds an entry.
    ''' </summary>
    <XmlIgnore>
    Private _additionalInformation As New Collections.ObjectModel.Collection(Of AdditionalInformationType)

    Private _UndgCode As UndgCodeType

    Private _EmergencyProceduresCode As EmergencyProceduresCodeType

    Private _MedicalFirstAidGuideCode As MedicalFirstAidGuideCodeType

    Private _TechnicalName As TechnicalNameType

    Private _CategoryName As CategoryNameType

    Private _HazardousCategoryCode As HazardousCategoryCodeType

    Private _UpperOrangeHazardPlacardId As UpperOrangeHazardPlacardIdType

    Private _LowerOrangeHazardPlacardId As LowerOrangeHazardPlacardIdType

    Private _MarkingId As MarkingIdType

    Private _HazardClassId As HazardClassIdType

    Private _NetWeightMeasure As NetWeightMeasureType

    Private _NetVolumeMeasure As NetVolumeMeasureType

    Private _Quantity As QuantityType

    ''' <summary>
    ''' An aggregate child: its ContactParty element is written in the aggregate namespace, because
    ''' its property names no namespace.
    ''' </summary>
    Private _ContactParty As PartyType

    <XmlIgnore>
    Private _secondaryHazard As New Collections.ObjectModel.Collection(Of SecondaryHazardType)

    <XmlIgnore>
    Private _hazardousGoodsTransit As New Collections.ObjectModel.Collection(Of HazardousGoodsTransitType)

    ''' <summary>
    ''' TemperatureType is reused for three roles (EmergencyTemperature, FlashpointTemperature,
    ''' AdditionalTemperature). Only the element name tells the roles apart in the XML, so each
    ''' property's XmlElement name must stay distinct.
    ''' </summary>
    Private _EmergencyTemperature As TemperatureType

    Private _FlashpointTemperature As TemperatureType

    <XmlIgnore>
    Private _additionalTemperature As New Collections.ObjectModel.Collection(Of TemperatureType)

    ''' <summary>
    ''' XmlSerializer emits elements in the order the properties are declared. Moving a property
    ''' changes where its element appears in the output, which matters when the receiving schema
    ''' expects a fixed sequence.
    ''' </summary>
    <XmlElement("ID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property

    <XmlElement("PlacardNotation",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PlacardNotation() As PlacardNotationType
        Get
            Return Me._PlacardNotation
        End Get
        Set(value As PlacardNotationType)
            Me._PlacardNotation = value
        End Set
    End Property

    <XmlElement("PlacardEndorsement",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PlacardEndorsement() As PlacardEndorsementType
        Get
            Return Me._PlacardEndorsement
        End Get
        Set(value As PlacardEndorsementType)
            Me._PlacardEndorsement = value
        End Set
    End Property

    <XmlElement("AdditionalInformation",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AdditionalInformation() As Collections.ObjectModel.Collection(Of AdditionalInformationType)
        Get
            Return Me._additionalInformation
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of AdditionalInformationType))
            Me._additionalInformation = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property AdditionalInformationSpecified As Boolean
        Get
            Return (Me.AdditionalInformation.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' The C# name UndgCode differs in case from the XML element UNDGCode, so searches of the XML
    ''' must use the XmlElement name, not the property name.
    ''' </summary>
    <XmlElement("UNDGCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property UndgCode() As UndgCodeType
        Get
            Return Me._UndgCode
        End Get
        Set(value As UndgCodeType)
            Me._UndgCode = value
        End Set
    End Property

    <XmlElement("EmergencyProceduresCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EmergencyProceduresCode() As EmergencyProceduresCodeType
        Get
            Return Me._EmergencyProceduresCode
        End Get
        Set(value As EmergencyProceduresCodeType)
            Me._EmergencyProceduresCode = value
        End Set
    End Property

    <XmlElement("MedicalFirstAidGuideCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MedicalFirstAidGuideCode() As MedicalFirstAidGuideCodeType
        Get
            Return Me._MedicalFirstAidGuideCode
        End Get
        Set(value As MedicalFirstAidGuideCodeType)
            Me._MedicalFirstAidGuideCode = value
        End Set
    End Property

    <XmlElement("TechnicalName",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TechnicalName() As TechnicalNameType
        Get
            Return Me._TechnicalName
        End Get
        Set(value As TechnicalNameType)
            Me._TechnicalName = value
        End Set
    End Property

    <XmlElement("CategoryName",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CategoryName() As CategoryNameType
        Get
            Return Me._CategoryName
        End Get
        Set(value As CategoryNameType)
            Me._CategoryName = value
        End Set
    End Property

    <XmlElement("HazardousCategoryCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HazardousCategoryCode() As HazardousCategoryCodeType
        Get
            Return Me._HazardousCategoryCode
        End Get
        Set(value As HazardousCategoryCodeType)
            Me._HazardousCategoryCode = value
        End Set
    End Property

    <XmlElement("UpperOrangeHazardPlacardID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property UpperOrangeHazardPlacardId() As UpperOrangeHazardPlacardIdType
        Get
            Return Me._UpperOrangeHazardPlacardId
        End Get
        Set(value As UpperOrangeHazardPlacardIdType)
            Me._UpperOrangeHazardPlacardId = value
        End Set
    End Property

    <XmlElement("LowerOrangeHazardPlacardID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LowerOrangeHazardPlacardId() As LowerOrangeHazardPlacardIdType
        Get
            Return Me._LowerOrangeHazardPlacardId
        End Get
        Set(value As LowerOrangeHazardPlacardIdType)
            Me._LowerOrangeHazardPlacardId = value
        End Set
    End Property

    <XmlElement("MarkingID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MarkingId() As MarkingIdType
        Get
            Return Me._MarkingId
        End Get
        Set(value As MarkingIdType)
            Me._MarkingId = value
        End Set
    End Property

    <XmlElement("HazardClassID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HazardClassId() As HazardClassIdType
        Get
            Return Me._HazardClassId
        End Get
        Set(value As HazardClassIdType)
            Me._HazardClassId = value
        End Set
    End Property

    <XmlElement("NetWeightMeasure",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetWeightMeasure() As NetWeightMeasureType
        Get
            Return Me._NetWeightMeasure
        End Get
        Set(value As NetWeightMeasureType)
            Me._NetWeightMeasure = value
        End Set
    End Property

    <XmlElement("NetVolumeMeasure",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetVolumeMeasure() As NetVolumeMeasureType
        Get
            Return Me._NetVolumeMeasure
        End Get
        Set(value As NetVolumeMeasureType)
            Me._NetVolumeMeasure = value
        End Set
    End Property

    <XmlElement("Quantity",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity() As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set(value As QuantityType)
            Me._Quantity = value
        End Set
    End Property

    ''' <summary>
    ''' When ContactParty is Nothing, no element is written. When set, the whole PartyType subtree
    ''' is serialized under ContactParty in the aggregate namespace.
    ''' </summary>
    <XmlElement("ContactParty")>
    Public Property ContactParty() As PartyType
        Get
            Return Me._ContactParty
        End Get
        Set(value As PartyType)
            Me._ContactParty = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the nested SecondaryHazardType objects declared later in this file, one element per
    ''' item. Because the setter is private, the collection object itself cannot be replaced by
    ''' callers, only its contents changed.
    ''' </summary>
    <XmlElement("SecondaryHazard")>
    Public Property SecondaryHazard() As Collections.ObjectModel.Collection(Of SecondaryHazardType)
        Get
            Return Me._secondaryHazard
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of SecondaryHazardType))
            Me._secondaryHazard = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property SecondaryHazardSpecified As Boolean
        Get
            Return (Me.SecondaryHazard.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' Collections of this kind can hold duplicates, and XmlSerializer writes each entry, including
    ''' repeated equal ones, as a separate element.
    ''' </summary>
    <XmlElement("HazardousGoodsTransit")>
    Public Property HazardousGoodsTransit() As Collections.ObjectModel.Collection(Of HazardousGoodsTransitType)
        Get
            Return Me._hazardousGoodsTransit
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of HazardousGoodsTransitType))
            Me._hazardousGoodsTransit = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property HazardousGoodsTransitSpecified As Boolean
        Get
            Return (Me.HazardousGoodsTransit.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' Single optional temperature. Leaving it Nothing omits the element, while
    ''' FlashpointTemperature below is set or omitted on its own.
    ''' </summary>
    <XmlElement("EmergencyTemperature")>
    Public Property EmergencyTemperature() As TemperatureType
        Get
            Return Me._EmergencyTemperature
        End Get
        Set(value As TemperatureType)
            Me._EmergencyTemperature = value
        End Set
    End Property

    <XmlElement("FlashpointTemperature")>
    Public Property FlashpointTemperature() As TemperatureType
        Get
            Return Me._FlashpointTemperature
        End Get
        Set(value As TemperatureType)
            Me._FlashpointTemperature = value
        End Set
    End Property

    ''' <summary>
    ''' Repeating temperatures beyond the two named ones, written as sibling AdditionalTemperature
    ''' elements after FlashpointTemperature, following declaration order.
    ''' </summary>
    <XmlElement("AdditionalTemperature")>
    Public Property AdditionalTemperature() As Collections.ObjectModel.Collection(Of TemperatureType)
        Get
            Return Me._additionalTemperature
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of TemperatureType))
            Me._additionalTemperature = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True once at least one additional temperature has been added, for example one entry
    ''' gives True and zero gives False, so XmlSerializer writes the AdditionalTemperature elements
    ''' only in the True case.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property AdditionalTemperatureSpecified As Boolean
        Get
            Return (Me.AdditionalTemperature.Count <> 0)
        End Get
    End Property

End Class


''' <summary>
''' Maps SecondaryHazardType, the child type held in HazardousItemType.SecondaryHazard and also
''' usable as a SecondaryHazard root element. It repeats a subset of the hazardous item's basic
''' fields and adds an extension collection.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable()>
<DebuggerStepThrough()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute("SecondaryHazardType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRootAttribute("SecondaryHazard", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SecondaryHazardType

    Private _Id As IdType

    Private _PlacardNotation As PlacardNotationType

    Private _PlacardEndorsement As PlacardEndorsementType

    Private _EmergencyProceduresCode As EmergencyProceduresCodeType

    ''' <summary>
    ''' Starts empty and is never Nothing as far as outside code is concerned, because only this
    ''' class can assign it through the private setter.
    ''' </summary>
    <XmlIgnore>
    Private _extension As New Collections.ObjectModel.Collection(Of ExtensionType)

    <XmlElement("ID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property

    <XmlElement("PlacardNotation",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PlacardNotation() As PlacardNotationType
        Get
            Return Me._PlacardNotation
        End Get
        Set(value As PlacardNotationType)
            Me._PlacardNotation = value
        End Set
    End Property

    <XmlElement("PlacardEndorsement",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PlacardEndorsement() As PlacardEndorsementType
        Get
            Return Me._PlacardEndorsement
        End Get
        Set(value As PlacardEndorsementType)
            Me._PlacardEndorsement = value
        End Set
    End Property

    <XmlElement("EmergencyProceduresCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EmergencyProceduresCode() As EmergencyProceduresCodeType
        Get
            Return Me._EmergencyProceduresCode
        End Get
        Set(value As EmergencyProceduresCodeType)
            Me._EmergencyProceduresCode = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other collections of aggregate types in this file, Extension elements are
    ''' qualified with the CommonBasicComponents-2 namespace, since ExtensionType is mapped here as
    ''' a basic value. Documents carrying these elements in another namespace are read with an empty
    ''' collection.
    ''' </summary>
    <XmlElement("Extension",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Extension() As Collections.ObjectModel.Collection(Of ExtensionType)
        Get
            Return Me._extension
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of ExtensionType))
            Me._extension = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property ExtensionSpecified As Boolean
        Get
            Return (Me.Extension.Count <> 0)
        End Get
    End Property

End Class


''' <summary>
''' Maps ItemPropertyType. The XmlInclude attributes register KeywordItemProperty, ItemProperty and
''' AdditionalItemProperty with XmlSerializer, so instances of those types can stand where
''' ItemPropertyType is declared and get written with an xsi:type attribute. Unlike the other
''' classes here, it declares no XmlRoot.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable()>
<DebuggerStepThrough()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute("ItemPropertyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlIncludeAttribute(GetType(KeywordItemProperty))>
<XmlIncludeAttribute(GetType(ItemProperty))>
<XmlIncludeAttribute(GetType(AdditionalItemProperty))>
Public Class ItemPropertyType

    Private _Id As IdType

    Private _Name As NameType

    Private _NameCode As NameCodeType

    Private _TestMethod As TestMethodType

    ''' <summary>
    ''' The field type is the ValueType declared for this schema, mapped to a Value element, not a
    ''' general .NET value type.
    ''' </summary>
    Private _Value As ValueType

    Private _ValueQuantity As ValueQuantityType

    <XmlIgnore>
    Private _valueQualifier As New Collections.ObjectModel.Collection(Of ValueQualifierType)

    Private _ImportanceCode As ImportanceCodeType

    <XmlIgnore>
    Private _listValue As New Collections.ObjectModel.Collection(Of ListValueType)

    Private _UsabilityPeriod As PeriodType

    <XmlIgnore>
    Private _itemPropertyGroup As New Collections.ObjectModel.Collection(Of ItemPropertyGroupType)

    Private _RangeDimension As DimensionType

    Private _ItemPropertyRange As ItemPropertyRangeType

    <XmlElement("ID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' Required is read by DataAnnotations validation, for example Validator.TryValidateObject, not
    ''' by XmlSerializer, so an object with Name = Nothing still serializes without error. For a
    ''' non-string value like NameType, only Nothing fails; AllowEmptyStrings changes nothing here.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement("Name",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name() As NameType
        Get
            Return Me._Name
        End Get
        Set(value As NameType)
            Me._Name = value
        End Set
    End Property

    <XmlElement("NameCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NameCode() As NameCodeType
        Get
            Return Me._NameCode
        End Get
        Set(value As NameCodeType)
            Me._NameCode = value
        End Set
    End Property

    <XmlElement("TestMethod",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TestMethod() As TestMethodType
        Get
            Return Me._TestMethod
        End Get
        Set(value As TestMethodType)
            Me._TestMethod = value
        End Set
    End Property

    ''' <summary>
    ''' VB is case-insensitive, so inside the setter the parameter value hides the property Value,
    ''' and Me._Value = value stores the argument rather than reading the property.
    ''' </summary>
    <XmlElement("Value",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Value() As ValueType
        Get
            Return Me._Value
        End Get
        Set(value As ValueType)
            Me._Value = value
        End Set
    End Property

    <XmlElement("ValueQuantity",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValueQuantity() As ValueQuantityType
        Get
            Return Me._ValueQuantity
        End Get
        Set(value As ValueQuantityType)
            Me._ValueQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' Several ValueQualifier entries may accompany one value, each written as a separate element,
    ''' and ValueQualifierSpecified turns True once the first one is added.
    ''' </summary>
    <XmlElement("ValueQualifier",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValueQualifier() As Collections.ObjectModel.Collection(Of ValueQualifierType)
        Get
            Return Me._valueQualifier
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of ValueQualifierType))
            Me._valueQualifier = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property ValueQualifierSpecified As Boolean
        Get
            Return (Me.ValueQualifier.Count <> 0)
        End Get
    End Property

    <XmlElement("ImportanceCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ImportanceCode() As ImportanceCodeType
        Get
            Return Me._ImportanceCode
        End Get
        Set(value As ImportanceCodeType)
            Me._ImportanceCode = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the repeating ListValue entries, kept separately from the single Value above. Both may
    ''' be filled at once, since nothing in this class checks one against the other.
    ''' </summary>
    <XmlElement("ListValue",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ListValue() As Collections.ObjectModel.Collection(Of ListValueType)
        Get
            Return Me._listValue
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of ListValueType))
            Me._listValue = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property ListValueSpecified As Boolean
        Get
            Return (Me.ListValue.Count <> 0)
        End Get
    End Property

    <XmlElement("UsabilityPeriod")>
    Public Property UsabilityPeriod() As PeriodType
        Get
            Return Me._UsabilityPeriod
        End Get
        Set(value As PeriodType)
            Me._UsabilityPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Links a property to the ItemPropertyGroupType objects defined below, each written as an
    ''' ItemPropertyGroup element in the aggregate namespace.
    ''' </summary>
    <XmlElement("ItemPropertyGroup")>
    Public Property ItemPropertyGroup() As Collections.ObjectModel.Collection(Of ItemPropertyGroupType)
        Get
            Return Me._itemPropertyGroup
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of ItemPropertyGroupType))
            Me._itemPropertyGroup = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property ItemPropertyGroupSpecified As Boolean
        Get
            Return (Me.ItemPropertyGroup.Count <> 0)
        End Get
    End Property

    ''' <summary>
    ''' RangeDimension and ItemPropertyRange are separate optional aggregates. Each is omitted from
    ''' the XML while Nothing and is set independently of the other.
    ''' </summary>
    <XmlElement("RangeDimension")>
    Public Property RangeDimension() As DimensionType
        Get
            Return Me._RangeDimension
        End Get
        Set(value As DimensionType)
            Me._RangeDimension = value
        End Set
    End Property

    <XmlElement("ItemPropertyRange")>
    Public Property ItemPropertyRange() As ItemPropertyRangeType
        Get
            Return Me._ItemPropertyRange
        End Get
        Set(value As ItemPropertyRangeType)
            Me._ItemPropertyRange = value
        End Set
    End Property

End Class


''' <summary>
''' Maps ItemPropertyGroupType, which ItemPropertyType refers to through its ItemPropertyGroup
''' collection. It has only three single-valued fields, so no collections or Specified flags are
''' involved.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable()>
<DebuggerStepThrough()>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute("ItemPropertyGroupType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRootAttribute("ItemPropertyGroup", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ItemPropertyGroupType

    Private _Id As IdType

    Private _Name As NameType

    Private _ImportanceCode As ImportanceCodeType

    ''' <summary>
    ''' Marks ID as required for DataAnnotations validation only. A group with Id = Nothing fails
    ''' validation but is still written by XmlSerializer with the ID element left out.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement("ID",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(value As IdType)
            Me._Id = value
        End Set
    End Property

    <XmlElement("Name",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name() As NameType
        Get
            Return Me._Name
        End Get
        Set(value As NameType)
            Me._Name = value
        End Set
    End Property

    <XmlElement("ImportanceCode",
[Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ImportanceCode() As ImportanceCodeType
        Get
            Return Me._ImportanceCode
        End Get
        Set(value As ImportanceCodeType)
            Me._ImportanceCode = value
        End Set
    End Property

End Class
