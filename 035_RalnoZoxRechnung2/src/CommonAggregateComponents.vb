' Defines classes that map UBL common aggregate components, such as service provider, power of
' attorney, supplier party, sales item and activity property, to XML through XmlSerializer. Each
' class keeps one backing field per child element, and each property's XmlElementAttribute names
' the element and, where one is given, the common basic components namespace. Repeated children
' are Collection fields that the parameterless constructor creates and that callers fill through
' the getter, because the setters are private. A read-only Specified property next to each such
' collection lets the serializer skip the element when the collection is empty. Required
' attributes take effect only when the object is checked with the DataAnnotations validator, not
' during serialization.
Imports System.Xml.Serialization
Imports System.ComponentModel.DataAnnotations


''' <summary>
''' Service provider party, serializable as a root ServiceProviderParty element or nested inside
''' other documents; Party is the one member marked Required.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("ServiceProviderPartyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("ServiceProviderParty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ServiceProviderPartyType

    Private _Id As IdType

    Private _ServiceTypeCode As ServiceTypeCodeType

    ''' <summary>
    ''' Stays Nothing only until the constructor runs; ServiceType and ServiceTypeSpecified
    ''' dereference it without a null check.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Private _serviceType As System.Collections.ObjectModel.Collection(Of ServiceTypeType)

    Private _Party As PartyType

    Private _SellerContact As ContactType

    ''' <summary>
    ''' The ID element is written in the basic components namespace, so it gets a different prefix
    ''' than the Party child, which uses this type's own namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType
        Get
            Return _Id
        End Get
        Set
            _Id = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ServiceTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ServiceTypeCode As ServiceTypeCodeType
        Get
            Return _ServiceTypeCode
        End Get
        Set
            _ServiceTypeCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Each item becomes its own ServiceType element with no wrapper element, for example two items
    ''' give two sibling elements. The setter is private, so callers and the deserializer add to the
    ''' collection returned by the getter instead of replacing it.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ServiceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ServiceType As System.Collections.ObjectModel.Collection(Of ServiceTypeType)
        Get
            Return Me._serviceType
        End Get
        Private Set
            Me._serviceType = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer reads this flag before writing ServiceType: with Count 0 it returns False and
    ''' no element is emitted, with Count 1 it returns True and one is written. It has no setter, so
    ''' deserialization cannot change it; its value always follows the collection.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ServiceTypeSpecified As Boolean
        Get
            Return Me.ServiceType.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates the collection up front so the getter, the Specified check and deserialization all
    ''' find a live, empty instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._serviceType = New System.Collections.ObjectModel.Collection(Of ServiceTypeType)
    End Sub

    ''' <summary>
    ''' Validator treats a Nothing Party as an error; AllowEmptyStrings has no effect because the
    ''' value is an object, not a string.
    ''' </summary>
    <Required(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("Party")>
    Public Property Party As PartyType
        Get
            Return _Party
        End Get
        Set
            _Party = Value
        End Set
    End Property

    ''' <summary>
    ''' With no Namespace argument the element takes the class's aggregate components namespace; a
    ''' Nothing value is left out of the output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SellerContact")>
    Public Property SellerContact As ContactType
        Get
            Return _SellerContact
        End Get
        Set
            _SellerContact = Value
        End Set
    End Property

End Class

''' <summary>
''' Power of attorney record: identifier, issue date and time, descriptions, notary, agent,
''' witnesses and mandate documents, with AgentParty the only Required member.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("PowerOfAttorneyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("PowerOfAttorney", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PowerOfAttorneyType

    Private _Id As IdType

    ''' <summary>
    ''' Date and time are kept as two separate elements, so either can be present without the other.
    ''' </summary>
    Private _IssueDate As IssueDateType

    Private _IssueTime As IssueTimeType

    ''' <summary>
    ''' Created in the constructor, like the witness and mandate collections below; the Specified
    ''' getters would throw NullReferenceException if any were Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Private _description As System.Collections.ObjectModel.Collection(Of DescriptionType)

    Private _NotaryParty As PartyType

    Private _AgentParty As PartyType

    <System.Xml.Serialization.XmlIgnore()>
    Private _witnessParty As System.Collections.ObjectModel.Collection(Of PartyType)

    <System.Xml.Serialization.XmlIgnore()>
    Private _mandateDocumentReference As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)

    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType
        Get
            Return _Id
        End Get
        Set
            _Id = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IssueDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IssueDate As IssueDateType
        Get
            Return _IssueDate
        End Get
        Set
            _IssueDate = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("IssueTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IssueTime As IssueTimeType
        Get
            Return _IssueTime
        End Get
        Set
            _IssueTime = Value
        End Set
    End Property

    ''' <summary>
    ''' Repeated Description elements in the basic components namespace, one per item with no
    ''' wrapper; callers add through the getter because the setter is private.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description As System.Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set
            Me._description = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' All three collections are created here, so an object from New or from the serializer never
    ''' has a Nothing collection.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._description = New System.Collections.ObjectModel.Collection(Of DescriptionType)
        Me._witnessParty = New System.Collections.ObjectModel.Collection(Of PartyType)
        Me._mandateDocumentReference = New System.Collections.ObjectModel.Collection(Of DocumentReferenceType)
    End Sub

    ''' <summary>
    ''' Optional; leaving it Nothing means no NotaryParty element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("NotaryParty")>
    Public Property NotaryParty As PartyType
        Get
            Return _NotaryParty
        End Get
        Set
            _NotaryParty = Value
        End Set
    End Property

    ''' <summary>
    ''' The only member that the Required check covers in this class; Validator reports an error
    ''' when it is Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("AgentParty")>
    Public Property AgentParty As PartyType
        Get
            Return _AgentParty
        End Get
        Set
            _AgentParty = Value
        End Set
    End Property

    ''' <summary>
    ''' Same list pattern as Description, but the elements use the aggregate components namespace
    ''' because no Namespace is given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("WitnessParty")>
    Public Property WitnessParty As System.Collections.ObjectModel.Collection(Of PartyType)
        Get
            Return Me._witnessParty
        End Get
        Private Set
            Me._witnessParty = value
        End Set
    End Property

    ''' <summary>
    ''' False when no witnesses were added, which suppresses every WitnessParty element.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property WitnessPartySpecified As Boolean
        Get
            Return Me.WitnessParty.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MandateDocumentReference")>
    Public Property MandateDocumentReference As System.Collections.ObjectModel.Collection(Of DocumentReferenceType)
        Get
            Return Me._mandateDocumentReference
        End Get
        Private Set
            Me._mandateDocumentReference = value
        End Set
    End Property

    ''' <summary>
    ''' For example, one added reference makes Count 1, so this returns True and one
    ''' MandateDocumentReference element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property MandateDocumentReferenceSpecified As Boolean
        Get
            Return Me.MandateDocumentReference.Count <> 0
        End Get
    End Property

End Class

''' <summary>
''' Base supplier party type with no root element of its own. The XmlInclude entries let the
''' serializer accept a derived instance wherever this type is declared, writing an xsi:type
''' attribute to mark the actual class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("SupplierPartyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(SellerSupplierParty)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountingSupplierParty)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(DespatchSupplierParty)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(SupplierParty))>
Public Class SupplierPartyType

    ''' <summary>
    ''' Every scalar field here is optional; Nothing values produce no element.
    ''' </summary>
    Private _CustomerAssignedAccountId As CustomerAssignedAccountIdType

    <System.Xml.Serialization.XmlIgnore()>
    Private _additionalAccountId As System.Collections.ObjectModel.Collection(Of AdditionalAccountIdType)

    Private _DataSendingCapability As DataSendingCapabilityType

    Private _Party As PartyType

    Private _DespatchContact As ContactType

    Private _AccountingContact As ContactType

    Private _SellerContact As ContactType

    <System.Xml.Serialization.XmlElementAttribute("CustomerAssignedAccountID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CustomerAssignedAccountId As CustomerAssignedAccountIdType
        Get
            Return _CustomerAssignedAccountId
        End Get
        Set
            _CustomerAssignedAccountId = Value
        End Set
    End Property

    ''' <summary>
    ''' The only repeated child of a supplier party, filled through the getter like the other
    ''' collections in this file.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AdditionalAccountID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AdditionalAccountId As System.Collections.ObjectModel.Collection(Of AdditionalAccountIdType)
        Get
            Return Me._additionalAccountId
        End Get
        Private Set
            Me._additionalAccountId = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property AdditionalAccountIdSpecified As Boolean
        Get
            Return Me.AdditionalAccountId.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates the account ID collection, so AdditionalAccountIdSpecified can read Count right
    ''' after construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._additionalAccountId = New System.Collections.ObjectModel.Collection(Of AdditionalAccountIdType)
    End Sub

    <System.Xml.Serialization.XmlElementAttribute("DataSendingCapability", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DataSendingCapability As DataSendingCapabilityType
        Get
            Return _DataSendingCapability
        End Get
        Set
            _DataSendingCapability = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike ServiceProviderPartyType.Party, this Party has no Required attribute, so a supplier
    ''' party with no Party passes validation.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Party")>
    Public Property Party As PartyType
        Get
            Return _Party
        End Get
        Set
            _Party = Value
        End Set
    End Property

    ''' <summary>
    ''' Despatch, accounting and seller contacts share ContactType but are serialized under their
    ''' own element names, so their roles stay distinct in the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DespatchContact")>
    Public Property DespatchContact As ContactType
        Get
            Return _DespatchContact
        End Get
        Set
            _DespatchContact = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("AccountingContact")>
    Public Property AccountingContact As ContactType
        Get
            Return _AccountingContact
        End Get
        Set
            _AccountingContact = Value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SellerContact")>
    Public Property SellerContact As ContactType
        Get
            Return _SellerContact
        End Get
        Set
            _SellerContact = Value
        End Set
    End Property

End Class

''' <summary>
''' Sales item: a required quantity and item plus optional lists of activity properties and prices
''' with and without tax.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("SalesItemType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("SalesItem", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class SalesItemType

    ''' <summary>
    ''' Quantity and Item, the two Required members here, are plain fields that start as Nothing;
    ''' only the three collections are created by the constructor.
    ''' </summary>
    Private _Quantity As QuantityType

    <System.Xml.Serialization.XmlIgnore()>
    Private _activityProperty As System.Collections.ObjectModel.Collection(Of ActivityPropertyType)

    <System.Xml.Serialization.XmlIgnore()>
    Private _taxExclusivePrice As System.Collections.ObjectModel.Collection(Of PriceType)

    <System.Xml.Serialization.XmlIgnore()>
    Private _taxInclusivePrice As System.Collections.ObjectModel.Collection(Of PriceType)

    Private _Item As ItemType

    ''' <summary>
    ''' Validator fails when this is Nothing; the serializer still runs and simply omits the
    ''' element.
    ''' </summary>
    <Required(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity As QuantityType
        Get
            Return _Quantity
        End Get
        Set
            _Quantity = Value
        End Set
    End Property

    ''' <summary>
    ''' Each ActivityPropertyType is written as its own ActivityProperty element in the aggregate
    ''' namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ActivityProperty")>
    Public Property ActivityProperty As System.Collections.ObjectModel.Collection(Of ActivityPropertyType)
        Get
            Return Me._activityProperty
        End Get
        Private Set
            Me._activityProperty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ActivityPropertySpecified As Boolean
        Get
            Return Me.ActivityProperty.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates the three collections, so every Specified getter below can read Count without a null
    ''' check.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._activityProperty = New System.Collections.ObjectModel.Collection(Of ActivityPropertyType)
        Me._taxExclusivePrice = New System.Collections.ObjectModel.Collection(Of PriceType)
        Me._taxInclusivePrice = New System.Collections.ObjectModel.Collection(Of PriceType)
    End Sub

    ''' <summary>
    ''' Both price lists hold PriceType but use separate element names, so each price keeps its tax
    ''' meaning in the XML. For example, one tax-exclusive and two tax-inclusive prices give one
    ''' TaxExclusivePrice element and two TaxInclusivePrice elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TaxExclusivePrice")>
    Public Property TaxExclusivePrice As System.Collections.ObjectModel.Collection(Of PriceType)
        Get
            Return Me._taxExclusivePrice
        End Get
        Private Set
            Me._taxExclusivePrice = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False for an empty list, so no TaxExclusivePrice element appears; a list emptied
    ''' with Clear is treated the same way.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property TaxExclusivePriceSpecified As Boolean
        Get
            Return Me.TaxExclusivePrice.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TaxInclusivePrice")>
    Public Property TaxInclusivePrice As System.Collections.ObjectModel.Collection(Of PriceType)
        Get
            Return Me._taxInclusivePrice
        End Get
        Private Set
            Me._taxInclusivePrice = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property TaxInclusivePriceSpecified As Boolean
        Get
            Return Me.TaxInclusivePrice.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Item carries no Namespace argument, so it is written in the aggregate components namespace.
    ''' </summary>
    <Required(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("Item")>
    Public Property Item As ItemType
        Get
            Return _Item
        End Get
        Set
            _Item = Value
        End Set
    End Property

End Class

''' <summary>
''' Name and value pair describing a sales item activity; both members are Required and both
''' elements are in the basic components namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("ActivityPropertyType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlRootAttribute("ActivityProperty", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ActivityPropertyType

    ''' <summary>
    ''' No collections here, so the class has no explicit constructor and both fields start as
    ''' Nothing until they are set.
    ''' </summary>
    Private _Name As NameType

    Private _Value As ValueType

    <Required(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("Name", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name As NameType
        Get
            Return _Name
        End Get
        Set
            _Name = Value
        End Set
    End Property

    ''' <summary>
    ''' Validator rejects a Nothing Name or Value; an empty string inside those objects is not what
    ''' this check looks at.
    ''' </summary>
    <Required(AllowEmptyStrings:=True),
    System.Xml.Serialization.XmlElementAttribute("Value", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Value As ValueType
        Get
            Return _Value
        End Get
        Set
            ' Inside this setter, Value names the implicit incoming parameter rather than the
            ' property itself, so the assignment stores the new value and does not recurse.
            _Value = Value
        End Set
    End Property

End Class
