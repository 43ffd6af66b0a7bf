' Two XmlSerializer data classes describe UBL catalogue lines.
' CatalogueItemSpecificationUpdateLineType holds four single references. CatalogueLineType adds
' many optional single values and twelve repeating collections. Every property only reads or
' writes its backing field, so the classes carry no logic beyond what the serialization attributes
' tell XmlSerializer. Collections are created once in the constructor and exposed through private
' setters, and each has a read-only XxxSpecified flag that XmlSerializer checks so that an empty
' list produces no elements. Properties with an explicit Namespace are written in
' CommonBasicComponents-2, and the rest inherit the CommonAggregateComponents-2 namespace of the
' containing type.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' Catalogue Item Specification Update Line
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute, DebuggerStepThroughAttribute, DesignerCategoryAttribute("code"),
    XmlTypeAttribute("CatalogueItemSpecificationUpdateLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), XmlRootAttribute("CatalogueItemSpecificationUpdateLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class CatalogueItemSpecificationUpdateLineType
    Inherits System.Object

#Region "private"
    ''' <summary>
    ''' All four fields start as Nothing because the constructor sets none of them, and
    ''' XmlSerializer writes no element for a reference member left at Nothing.
    ''' </summary>
    Private _Id As IdType
    Private _ContractorCustomerParty As CustomerPartyType
    Private _SellerSupplierParty As SupplierPartyType
    Private _Item As ItemType
#End Region

    ''' <summary>
    ''' A new instance has neither ID nor Item until a caller assigns them, so serializing it
    ''' straight away emits an element with no children for those two members.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <remarks>Cardinality Mandatory 1</remarks>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Id() As IdType
        Get
            Return _Id
        End Get
        Set(value As IdType)
            _Id = value
        End Set
    End Property

    ''' <summary>
    ''' No Namespace is given, so this element takes the class's CommonAggregateComponents-2
    ''' namespace. For example, ID above is written in CommonBasicComponents-2, while
    ''' ContractorCustomerParty and SellerSupplierParty are written in CommonAggregateComponents-2.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractorCustomerParty")>
    Public Property ContractorCustomerParty() As CustomerPartyType
        Get
            Return _ContractorCustomerParty
        End Get
        Set(value As CustomerPartyType)
            _ContractorCustomerParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SellerSupplierParty")>
    Public Property SellerSupplierParty() As SupplierPartyType
        Get
            Return _SellerSupplierParty
        End Get
        Set(value As SupplierPartyType)
            _SellerSupplierParty = value
        End Set
    End Property

    ''' <summary>
    ''' Required is enforced only when DataAnnotations validation runs over the object.
    ''' XmlSerializer ignores it, so a document with no Item element still deserializes and leaves
    ''' Item as Nothing. AllowEmptyStrings has no effect here because the property type is not
    ''' String.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Item")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Item() As ItemType
        Get
            Return _Item
        End Get
        Set(value As ItemType)
            _Item = value
        End Set
    End Property

End Class

''' <summary>
''' Catalogue Line
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), SerializableAttribute, DebuggerStepThroughAttribute, DesignerCategoryAttribute("code"),
    XmlTypeAttribute("CatalogueLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), XmlRootAttribute("CatalogueLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class CatalogueLineType
    Inherits System.Object

#Region "private"
    ''' <summary>
    ''' Single-valued fields below start as Nothing. The collection fields are created in the
    ''' constructor, so the Specified checks can read Count without a null test.
    ''' </summary>
    Private _Id As IdType

    Private _ActionCode As ActionCodeType
    Private _LifeCycleStatusCode As LifeCycleStatusCodeType
    Private _ContractSubdivision As ContractSubdivisionType

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType)

    Private _OrderableIndicator As OrderableIndicatorType
    Private _OrderableUnit As OrderableUnitType
    Private _ContentUnitQuantity As ContentUnitQuantityType
    Private _OrderQuantityIncrementNumeric As OrderQuantityIncrementNumericType
    Private _MinimumOrderQuantity As MinimumOrderQuantityType
    Private _MaximumOrderQuantity As MaximumOrderQuantityType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _warrantyInformation As Collection(Of WarrantyInformationType)
    Private _PackLevelCode As PackLevelCodeType
    Private _ContractorCustomerParty As CustomerPartyType
    Private _SellerSupplierParty As SupplierPartyType
    Private _WarrantyParty As PartyType
    Private _WarrantyValidityPeriod As PeriodType
    Private _LineValidityPeriod As PeriodType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _itemComparison As Collection(Of ItemComparisonType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _componentRelatedItem As Collection(Of RelatedItemType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _accessoryRelatedItem As Collection(Of RelatedItemType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _requiredRelatedItem As Collection(Of RelatedItemType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _replacementRelatedItem As Collection(Of RelatedItemType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _complementaryRelatedItem As Collection(Of RelatedItemType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _replacedRelatedItem As Collection(Of RelatedItemType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _requiredItemLocationQuantity As Collection(Of ItemLocationQuantityType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _documentReference As Collection(Of DocumentReferenceType)
    Private _Item As ItemType
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _keywordItemProperty As Collection(Of ItemPropertyType)
    Private _CallForTendersLineReference As LineReferenceType
    Private _CallForTendersDocumentReference As DocumentReferenceType
#End Region

#Region "properties"

    ''' <remarks>Cardinality Mandatory 1</remarks>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"),
     Required(AllowEmptyStrings:=True)>
    Public Property Id() As IdType
        Get
            Return _Id
        End Get
        Set(value As IdType)
            _Id = value
        End Set
    End Property

    ''' <summary>
    ''' In this class Required is applied only to Id and Item, so every other single-valued member,
    ''' including this code, may stay Nothing and is then simply not written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ActionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ActionCode() As ActionCodeType
        Get
            Return _ActionCode
        End Get
        Set(value As ActionCodeType)
            _ActionCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LifeCycleStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LifeCycleStatusCode() As LifeCycleStatusCodeType
        Get
            Return _LifeCycleStatusCode
        End Get
        Set(value As LifeCycleStatusCodeType)
            _LifeCycleStatusCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ContractSubdivision", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ContractSubdivision() As ContractSubdivisionType
        Get
            Return _ContractSubdivision
        End Get
        Set(value As ContractSubdivisionType)
            _ContractSubdivision = value
        End Set
    End Property

    ''' <summary>
    ''' Because the element attribute sits on a collection, each NoteType is written as its own
    ''' sibling Note element with no wrapper, so two notes give two consecutive Note elements. The
    ''' setter is private, so XmlSerializer fills the existing collection through the getter on
    ''' deserialization. Callers must likewise use Add, Remove or Clear rather than assign a new
    ''' list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Note", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note() As Collection(Of NoteType)
        Get
            Return _note
        End Get
        Private Set(value As Collection(Of NoteType))
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer consults a public Boolean named after the member plus Specified to decide
    ''' whether to write it. With zero notes this returns False and no Note element appears.
    ''' XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As [Boolean]
        Get
            Return Me.Note.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' Creates all twelve collections up front. Leaving any of them Nothing would make its
    ''' Specified property throw on Count, and serializing the line would then fail.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _note = New Collection(Of NoteType)()
        _warrantyInformation = New Collection(Of WarrantyInformationType)()
        _itemComparison = New Collection(Of ItemComparisonType)()
        _componentRelatedItem = New Collection(Of RelatedItemType)()
        _accessoryRelatedItem = New Collection(Of RelatedItemType)()
        _requiredRelatedItem = New Collection(Of RelatedItemType)()
        _replacementRelatedItem = New Collection(Of RelatedItemType)()
        _complementaryRelatedItem = New Collection(Of RelatedItemType)()
        _replacedRelatedItem = New Collection(Of RelatedItemType)()
        _requiredItemLocationQuantity = New Collection(Of ItemLocationQuantityType)()
        _documentReference = New Collection(Of DocumentReferenceType)()
        _keywordItemProperty = New Collection(Of ItemPropertyType)()
    End Sub

    ''' <summary>
    ''' Optional single values such as this have no Specified flag, so whether they appear depends
    ''' only on whether the reference is Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OrderableIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OrderableIndicator() As OrderableIndicatorType
        Get
            Return _OrderableIndicator
        End Get
        Set(value As OrderableIndicatorType)
            _OrderableIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OrderableUnit", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OrderableUnit() As OrderableUnitType
        Get
            Return _OrderableUnit
        End Get
        Set(value As OrderableUnitType)
            _OrderableUnit = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ContentUnitQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ContentUnitQuantity() As ContentUnitQuantityType
        Get
            Return _ContentUnitQuantity
        End Get
        Set(value As ContentUnitQuantityType)
            _ContentUnitQuantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OrderQuantityIncrementNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OrderQuantityIncrementNumeric() As OrderQuantityIncrementNumericType
        Get
            Return _OrderQuantityIncrementNumeric
        End Get
        Set(value As OrderQuantityIncrementNumericType)
            _OrderQuantityIncrementNumeric = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MinimumOrderQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumOrderQuantity() As MinimumOrderQuantityType
        Get
            Return _MinimumOrderQuantity
        End Get
        Set(value As MinimumOrderQuantityType)
            _MinimumOrderQuantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MaximumOrderQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumOrderQuantity() As MaximumOrderQuantityType
        Get
            Return _MaximumOrderQuantity
        End Get
        Set(value As MaximumOrderQuantityType)
            _MaximumOrderQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' Apart from Note, this is the only collection bound to the CommonBasicComponents-2 namespace,
    ''' so each entry is written as a basic-component element. Otherwise it follows the same
    ''' collection rules as Note.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("WarrantyInformation", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property WarrantyInformation() As Collection(Of WarrantyInformationType)
        Get
            Return _warrantyInformation
        End Get
        Private Set(value As Collection(Of WarrantyInformationType))
            _warrantyInformation = value
        End Set
    End Property

    ''' <summary>
    ''' This uses the same Count rule as NoteSpecified: an empty list suppresses every
    ''' WarrantyInformation element, and one entry makes it True.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property WarrantyInformationSpecified() As [Boolean]
        Get
            Return Me.WarrantyInformation.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PackLevelCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PackLevelCode() As PackLevelCodeType
        Get
            Return _PackLevelCode
        End Get
        Set(value As PackLevelCodeType)
            _PackLevelCode = value
        End Set
    End Property

    ''' <summary>
    ''' The party and period references from here on carry no namespace, so they serialize in
    ''' CommonAggregateComponents-2 like the class itself.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContractorCustomerParty")>
    Public Property ContractorCustomerParty() As CustomerPartyType
        Get
            Return _ContractorCustomerParty
        End Get
        Set(value As CustomerPartyType)
            _ContractorCustomerParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SellerSupplierParty")>
    Public Property SellerSupplierParty() As SupplierPartyType
        Get
            Return _SellerSupplierParty
        End Get
        Set(value As SupplierPartyType)
            _SellerSupplierParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("WarrantyParty")>
    Public Property WarrantyParty() As PartyType
        Get
            Return _WarrantyParty
        End Get
        Set(value As PartyType)
            _WarrantyParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("WarrantyValidityPeriod")>
    Public Property WarrantyValidityPeriod() As PeriodType
        Get
            Return _WarrantyValidityPeriod
        End Get
        Set(value As PeriodType)
            _WarrantyValidityPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' WarrantyValidityPeriod and LineValidityPeriod share PeriodType and are told apart only by
    ''' element name. Renaming either attribute would change which property a period element is read
    ''' into.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LineValidityPeriod")>
    Public Property LineValidityPeriod() As PeriodType
        Get
            Return _LineValidityPeriod
        End Get
        Set(value As PeriodType)
            _LineValidityPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Each ItemComparisonType entry becomes its own ItemComparison element. The name comes from
    ''' this attribute, not from the XmlRoot on ItemComparisonType, which applies only when that
    ''' class is serialized on its own.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ItemComparison")>
    Public Property ItemComparison() As Collection(Of ItemComparisonType)
        Get
            Return _itemComparison
        End Get
        Private Set(value As Collection(Of ItemComparisonType))
            _itemComparison = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ItemComparisonSpecified() As [Boolean]
        Get
            Return Me.ItemComparison.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Six collections of RelatedItemType follow. Only the element name set on each separates
    ''' components, accessories, required, replacement, complementary and replaced items, so on
    ''' reading every element goes into the collection whose name matches.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ComponentRelatedItem")>
    Public Property ComponentRelatedItem() As Collection(Of RelatedItemType)
        Get
            Return _componentRelatedItem
        End Get
        Private Set(value As Collection(Of RelatedItemType))
            _componentRelatedItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ComponentRelatedItemSpecified() As [Boolean]
        Get
            ' True as soon as one component is present: Count 1 gives True, and one
            ' ComponentRelatedItem element is written.
            Return Me.ComponentRelatedItem.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("AccessoryRelatedItem")>
    Public Property AccessoryRelatedItem() As Collection(Of RelatedItemType)
        Get
            Return _accessoryRelatedItem
        End Get
        Private Set(value As Collection(Of RelatedItemType))
            _accessoryRelatedItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AccessoryRelatedItemSpecified() As [Boolean]
        Get
            Return Me.AccessoryRelatedItem.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("RequiredRelatedItem")>
    Public Property RequiredRelatedItem() As Collection(Of RelatedItemType)
        Get
            Return _requiredRelatedItem
        End Get
        Private Set(value As Collection(Of RelatedItemType))
            _requiredRelatedItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property RequiredRelatedItemSpecified() As [Boolean]
        Get
            Return Me.RequiredRelatedItem.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ReplacementRelatedItem")>
    Public Property ReplacementRelatedItem() As Collection(Of RelatedItemType)
        Get
            Return _replacementRelatedItem
        End Get
        Private Set(value As Collection(Of RelatedItemType))
            _replacementRelatedItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ReplacementRelatedItemSpecified() As [Boolean]
        Get
            Return Me.ReplacementRelatedItem.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ComplementaryRelatedItem")>
    Public Property ComplementaryRelatedItem() As Collection(Of RelatedItemType)
        Get
            Return _complementaryRelatedItem
        End Get
        Private Set(value As Collection(Of RelatedItemType))
            _complementaryRelatedItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ComplementaryRelatedItemSpecified() As [Boolean]
        Get
            Return Me.ComplementaryRelatedItem.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ReplacedRelatedItem")>
    Public Property ReplacedRelatedItem() As Collection(Of RelatedItemType)
        Get
            Return _replacedRelatedItem
        End Get
        Private Set(value As Collection(Of RelatedItemType))
            _replacedRelatedItem = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ReplacedRelatedItemSpecified() As [Boolean]
        Get
            Return Me.ReplacedRelatedItem.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The same element name and item type are used by CataloguePricingUpdateLineType, so both
    ''' classes read and write this part of a line the same way.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RequiredItemLocationQuantity")>
    Public Property RequiredItemLocationQuantity() As Collection(Of ItemLocationQuantityType)
        Get
            Return _requiredItemLocationQuantity
        End Get
        Private Set(value As Collection(Of ItemLocationQuantityType))
            _requiredItemLocationQuantity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property RequiredItemLocationQuantitySpecified() As [Boolean]
        Get
            Return Me.RequiredItemLocationQuantity.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' DocumentReferenceType also backs the single CallForTendersDocumentReference below. The
    ''' element name decides whether a document reference lands in this list or in that property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DocumentReference")>
    Public Property DocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return _documentReference
        End Get
        Private Set(value As Collection(Of DocumentReferenceType))
            _documentReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DocumentReferenceSpecified() As [Boolean]
        Get
            Return Me.DocumentReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' ElementName:= sets the same value as the positional argument used elsewhere. As with Id, the
    ''' Required rule is left to DataAnnotations validation.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(ElementName:="Item"),
    Required(AllowEmptyStrings:=True)>
    Public Property Item() As ItemType
        Get
            Return _Item
        End Get
        Set(value As ItemType)
            _Item = value
        End Set
    End Property

    ''' <summary>
    ''' No Namespace is set, so keyword properties are written in the aggregate namespace, one
    ''' element per entry, in the order they were added.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("KeywordItemProperty")>
    Public Property KeywordItemProperty() As Collection(Of ItemPropertyType)
        Get
            Return _keywordItemProperty
        End Get
        Private Set(value As Collection(Of ItemPropertyType))
            _keywordItemProperty = value
        End Set
    End Property

    ''' <summary>
    ''' False while the list is empty, which drops every KeywordItemProperty element from the
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property KeywordItemPropertySpecified() As [Boolean]
        Get
            Return Me.KeywordItemProperty.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The last two references are ordinary optional members. A Nothing value writes no element,
    ''' and a missing element leaves the property Nothing after deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CallForTendersLineReference")>
    Public Property CallForTendersLineReference() As LineReferenceType
        Get
            Return _CallForTendersLineReference
        End Get
        Set(value As LineReferenceType)
            _CallForTendersLineReference = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CallForTendersDocumentReference")>
    Public Property CallForTendersDocumentReference() As DocumentReferenceType
        Get
            Return _CallForTendersDocumentReference
        End Get
        Set(value As DocumentReferenceType)
            _CallForTendersDocumentReference = value
        End Set
    End Property

#End Region


End Class
