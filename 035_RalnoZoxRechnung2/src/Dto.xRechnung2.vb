' Defines six data classes that XmlSerializer maps onto UBL aggregate components in the
' CommonAggregateComponents-2 namespace, with leaf values held in types placed in the
' CommonBasicComponents-2 namespace. Each single child is backed by one field and can be set
' freely. Repeating children are collections created in the constructor and exposed with private
' setters, so callers and the serializer add to the existing instance instead of replacing it.
' Each optional collection has a read-only XxxSpecified flag that the serializer reads to leave
' the element out when the collection is empty. RequiredAttribute marks mandatory children for
' DataAnnotations validation, which is separate from serialization and only happens when a caller
' runs a validator.
Imports System.CodeDom.Compiler
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Collections.ObjectModel

''' <summary>
''' The XmlInclude list registers five types with XmlSerializer as derived from this one, so an
''' instance of any of them stored in a CatalogueReferenceType member is written with an xsi:type
''' marker and read back as that type. A new derived type that is not listed here makes
''' serialization fail with an unexpected-type error. Unlike the other classes here, this one has no
''' XmlRoot.
''' </summary>
<SerializableAttribute(), _
 DebuggerStepThroughAttribute(), _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 XmlTypeAttribute("CatalogueReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 DesignerCategoryAttribute("code"), _
 XmlIncludeAttribute(GetType(CatalogueReference)), _
 XmlIncludeAttribute(GetType(DeletedCatalogueReference)), _
 XmlIncludeAttribute(GetType(RelatedCatalogueReference)), _
 XmlIncludeAttribute(GetType(RequestedCatalogueReference)), _
 XmlIncludeAttribute(GetType(SourceCatalogueReference))> _
Public Class CatalogueReferenceType
    ''' <summary>
    ''' Each single-valued field backs one property. A field left Nothing makes XmlSerializer skip
    ''' its element on output, which is how optional children such as UUID or RevisionTime are
    ''' omitted.
    ''' </summary>
    Private _Id As IdType

    Private _Uuid As UuidType

    Private _IssueDate As IssueDateType

    Private _IssueTime As IssueTimeType

    Private _RevisionDate As RevisionDateType

    Private _RevisionTime As RevisionTimeType

    ''' <summary>
    ''' Collection fields are created in the constructor and cannot be replaced from outside,
    ''' because their setters are private. Code that keeps a reference to a returned collection
    ''' therefore sees later additions.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType)

    <XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)

    Private _VersionId As VersionIdType

    Private _PreviousVersionId As PreviousVersionIdType

    ''' <summary>
    ''' RequiredAttribute on a non-string value like IdType reduces to a null test, and
    ''' AllowEmptyStrings has no effect on it. XmlSerializer does not check this attribute, so an
    ''' object with no Id that is never validated serializes without an ID element.
    ''' </summary>
    <XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property

    <XmlElementAttribute("UUID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Uuid() As UuidType
        Get
            Return Me._Uuid
        End Get
        Set(ByVal value As UuidType)
            Me._Uuid = value
        End Set
    End Property

    <XmlElementAttribute("IssueDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IssueDate() As IssueDateType
        Get
            Return Me._IssueDate
        End Get
        Set(ByVal value As IssueDateType)
            Me._IssueDate = value
        End Set
    End Property

    <XmlElementAttribute("IssueTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IssueTime() As IssueTimeType
        Get
            Return Me._IssueTime
        End Get
        Set(ByVal value As IssueTimeType)
            Me._IssueTime = value
        End Set
    End Property

    <XmlElementAttribute("RevisionDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RevisionDate() As RevisionDateType
        Get
            Return Me._RevisionDate
        End Get
        Set(ByVal value As RevisionDateType)
            Me._RevisionDate = value
        End Set
    End Property

    <XmlElementAttribute("RevisionTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RevisionTime() As RevisionTimeType
        Get
            Return Me._RevisionTime
        End Get
        Set(ByVal value As RevisionTimeType)
            Me._RevisionTime = value
        End Set
    End Property

    ''' <summary>
    ''' No public setter exists, so XmlSerializer fills this on read by calling Add on the
    ''' collection the getter returns, writing one Note element per item. The constructor must
    ''' therefore create the collection before deserialization starts.
    ''' </summary>
    <XmlElementAttribute("Note", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note() As Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set(ByVal value As Collection(Of NoteType))
            Me._note = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer treats a public Boolean named after a member plus "Specified" as that member's
    ''' presence flag. With zero notes this returns False and no Note is written. With two notes it
    ''' returns True and both are written. Because the flag is read-only, the deserializer cannot
    ''' set it, and it always follows the collection's Count.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Note.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creating both collections here is what lets the Count checks and the serializer's Add calls
    ''' work. Without either line, the matching getter returns Nothing and NoteSpecified or
    ''' DescriptionSpecified throws a NullReferenceException.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._note = New Collection(Of NoteType)()
        Me._description = New Collection(Of DescriptionType)()
    End Sub

    ''' <summary>
    ''' The element sequence follows the order in which the properties are declared, so Description
    ''' is written after Note and before VersionID. The constructor placed between them has no
    ''' effect on that order.
    ''' </summary>
    <XmlElementAttribute("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    <XmlElementAttribute("VersionID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property VersionId() As VersionIdType
        Get
            Return Me._VersionId
        End Get
        Set(ByVal value As VersionIdType)
            Me._VersionId = value
        End Set
    End Property

    <XmlElementAttribute("PreviousVersionID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PreviousVersionId() As PreviousVersionIdType
        Get
            Return Me._PreviousVersionId
        End Get
        Set(ByVal value As PreviousVersionIdType)
            Me._PreviousVersionId = value
        End Set
    End Property

End Class

''' <summary>
''' XmlRoot lets this line be serialized on its own as a CatalogueRequestLine element in the
''' aggregate namespace. When the class is nested in another, the containing property's XmlElement
''' name is used instead. DebuggerStepThrough makes the debugger step over these accessors.
''' </summary>
<SerializableAttribute(), _
 DebuggerStepThroughAttribute(), _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 XmlTypeAttribute("CatalogueRequestLineType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 DesignerCategoryAttribute("code"), _
 XmlRootAttribute("CatalogueRequestLine", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class CatalogueRequestLineType

    Private _Id As IdType

    Private _ContractSubdivision As ContractSubdivisionType

    <XmlIgnoreAttribute()>
    Private _note As Collection(Of NoteType)

    Private _LineValidityPeriod As PeriodType

    <XmlIgnoreAttribute()>
    Private _requiredItemLocationQuantity As Collection(Of ItemLocationQuantityType)

    Private _Item As ItemType

    <XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property

    <XmlElementAttribute("ContractSubdivision", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ContractSubdivision() As ContractSubdivisionType
        Get
            Return Me._ContractSubdivision
        End Get
        Set(ByVal value As ContractSubdivisionType)
            Me._ContractSubdivision = value
        End Set
    End Property

    <XmlElementAttribute("Note", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Note() As Collection(Of NoteType)
        Get
            Return Me._note
        End Get
        Private Set(ByVal value As Collection(Of NoteType))
            Me._note = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property NoteSpecified() As Boolean
        Get
            Return Note.Count <> 0
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        Me._note = New Collection(Of NoteType)()
        Me._requiredItemLocationQuantity = New Collection(Of ItemLocationQuantityType)()
    End Sub

    ''' <summary>
    ''' No Namespace is given here, so the element takes this class's namespace from XmlType, which
    ''' is the aggregate one. ID and Note above are placed in the basic-components namespace
    ''' instead.
    ''' </summary>
    <XmlElementAttribute("LineValidityPeriod")>
    Public Property LineValidityPeriod() As PeriodType
        Get
            Return Me._LineValidityPeriod
        End Get
        Set(ByVal value As PeriodType)
            Me._LineValidityPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Each item becomes its own RequiredItemLocationQuantity element. The companion Specified flag
    ''' drops the whole group when the list is empty.
    ''' </summary>
    <XmlElementAttribute("RequiredItemLocationQuantity")>
    Public Property RequiredItemLocationQuantity() As Collection(Of ItemLocationQuantityType)
        Get
            Return Me._requiredItemLocationQuantity
        End Get
        Private Set(ByVal value As Collection(Of ItemLocationQuantityType))
            Me._requiredItemLocationQuantity = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property RequiredItemLocationQuantitySpecified() As Boolean
        Get
            Return Me.RequiredItemLocationQuantity.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Item and ID are the only children of this class that validation requires. A line with no
    ''' Item fails validation but still serializes, simply without the element.
    ''' </summary>
    <XmlElementAttribute("Item"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property Item() As ItemType
        Get
            Return Me._Item
        End Get
        Set(ByVal value As ItemType)
            Me._Item = value
        End Set
    End Property

End Class

''' <summary>
''' This class can also serve as a root element. Four properties share PartyType and are told apart
''' only by element name. Assigning one PartyType instance to two of them writes its contents once
''' under each name.
''' </summary>
<SerializableAttribute(), _
 DebuggerStepThroughAttribute(), _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 XmlTypeAttribute("CertificateOfOriginApplicationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 DesignerCategoryAttribute("code"), _
 XmlRootAttribute("CertificateOfOriginApplication", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class CertificateOfOriginApplicationType

    Private _ReferenceId As ReferenceIdType

    Private _CertificateType As CertificateTypeType

    Private _ApplicationStatusCode As ApplicationStatusCodeType

    Private _OriginalJobId As OriginalJobIdType

    Private _PreviousJobId As PreviousJobIdType

    <XmlIgnoreAttribute()>
    Private _remarks As Collection(Of RemarksType)

    Private _Shipment As ShipmentType

    ''' <summary>
    ''' Unlike the other collections in this class, the EndorserParty list has no Specified
    ''' companion. It is marked required further down.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _endorserParty As Collection(Of EndorserPartyType)

    Private _PreparationParty As PartyType

    Private _IssuerParty As PartyType

    Private _ExporterParty As PartyType

    Private _ImporterParty As PartyType

    Private _IssuingCountry As CountryType

    <XmlIgnoreAttribute()>
    Private _documentDistribution As Collection(Of DocumentDistributionType)

    <XmlIgnoreAttribute()>
    Private _supportingDocumentReference As Collection(Of DocumentReferenceType)

    <XmlIgnoreAttribute()>
    Private _signature As Collection(Of SignatureType)

    <XmlElementAttribute("ReferenceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property ReferenceId() As ReferenceIdType
        Get
            Return Me._ReferenceId
        End Get
        Set(ByVal value As ReferenceIdType)
            Me._ReferenceId = value
        End Set
    End Property

    <XmlElementAttribute("CertificateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property CertificateType() As CertificateTypeType
        Get
            Return Me._CertificateType
        End Get
        Set(ByVal value As CertificateTypeType)
            Me._CertificateType = value
        End Set
    End Property

    <XmlElementAttribute("ApplicationStatusCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ApplicationStatusCode() As ApplicationStatusCodeType
        Get
            Return Me._ApplicationStatusCode
        End Get
        Set(ByVal value As ApplicationStatusCodeType)
            Me._ApplicationStatusCode = value
        End Set
    End Property

    ''' <summary>
    ''' OriginalJobID is required, while PreviousJobID just below is optional. Validation passes
    ''' when only the original job is set.
    ''' </summary>
    <XmlElementAttribute("OriginalJobID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property OriginalJobId() As OriginalJobIdType
        Get
            Return Me._OriginalJobId
        End Get
        Set(ByVal value As OriginalJobIdType)
            Me._OriginalJobId = value
        End Set
    End Property

    <XmlElementAttribute("PreviousJobID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PreviousJobId() As PreviousJobIdType
        Get
            Return Me._PreviousJobId
        End Get
        Set(ByVal value As PreviousJobIdType)
            Me._PreviousJobId = value
        End Set
    End Property

    <XmlElementAttribute("Remarks", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Remarks() As Collection(Of RemarksType)
        Get
            Return Me._remarks
        End Get
        Private Set(ByVal value As Collection(Of RemarksType))
            Me._remarks = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property RemarksSpecified() As Boolean
        Get
            Return Remarks.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' All five collections are created here, so none of them ever reads as Nothing. The four
    ''' Specified flags can therefore call Count without a null check.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._remarks = New Collection(Of RemarksType)()
        Me._endorserParty = New Collection(Of EndorserPartyType)()
        Me._documentDistribution = New Collection(Of DocumentDistributionType)()
        Me._supportingDocumentReference = New Collection(Of DocumentReferenceType)()
        Me._signature = New Collection(Of SignatureType)()
    End Sub

    ''' <summary>
    ''' Shipment has no Namespace, so it is written in the aggregate namespace, as are every party,
    ''' country and distribution child that follows.
    ''' </summary>
    <XmlElementAttribute("Shipment"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property Shipment() As ShipmentType
        Get
            Return Me._Shipment
        End Get
        Set(ByVal value As ShipmentType)
            Me._Shipment = value
        End Set
    End Property

    ''' <summary>
    ''' RequiredAttribute only tests for Nothing. Because the constructor always supplies a
    ''' collection, an empty EndorserParty list still passes validation, and no minimum count is
    ''' enforced by this attribute.
    ''' </summary>
    <XmlElementAttribute("EndorserParty"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property EndorserParty() As Collection(Of EndorserPartyType)
        Get
            Return Me._endorserParty
        End Get
        Private Set(ByVal value As Collection(Of EndorserPartyType))
            Me._endorserParty = value
        End Set
    End Property

    ''' <summary>
    ''' PreparationParty and IssuerParty are required. ExporterParty and ImporterParty below are
    ''' optional and are dropped from output when left Nothing.
    ''' </summary>
    <XmlElementAttribute("PreparationParty"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property PreparationParty() As PartyType
        Get
            Return Me._PreparationParty
        End Get
        Set(ByVal value As PartyType)
            Me._PreparationParty = value
        End Set
    End Property

    <XmlElementAttribute("IssuerParty"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property IssuerParty() As PartyType
        Get
            Return Me._IssuerParty
        End Get
        Set(ByVal value As PartyType)
            Me._IssuerParty = value
        End Set
    End Property

    <XmlElementAttribute("ExporterParty")>
    Public Property ExporterParty() As PartyType
        Get
            Return Me._ExporterParty
        End Get
        Set(ByVal value As PartyType)
            Me._ExporterParty = value
        End Set
    End Property

    <XmlElementAttribute("ImporterParty")>
    Public Property ImporterParty() As PartyType
        Get
            Return Me._ImporterParty
        End Get
        Set(ByVal value As PartyType)
            Me._ImporterParty = value
        End Set
    End Property

    ''' <summary>
    ''' IssuingCountry is required, like ReferenceID, CertificateType, OriginalJobID, Shipment and
    ''' the preparation and issuer parties. Validation reports each one that is Nothing.
    ''' </summary>
    <XmlElementAttribute("IssuingCountry"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property IssuingCountry() As CountryType
        Get
            Return Me._IssuingCountry
        End Get
        Set(ByVal value As CountryType)
            Me._IssuingCountry = value
        End Set
    End Property

    <XmlElementAttribute("DocumentDistribution")>
    Public Property DocumentDistribution() As Collection(Of DocumentDistributionType)
        Get
            Return Me._documentDistribution
        End Get
        Private Set(ByVal value As Collection(Of DocumentDistributionType))
            Me._documentDistribution = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property DocumentDistributionSpecified() As Boolean
        Get
            Return DocumentDistribution.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The element name is SupportingDocumentReference, while the item type is the general
    ''' DocumentReferenceType. Renaming the property without keeping this attribute would keep the
    ''' property name as the element name.
    ''' </summary>
    <XmlElementAttribute("SupportingDocumentReference")>
    Public Property SupportingDocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return Me._supportingDocumentReference
        End Get
        Private Set(ByVal value As Collection(Of DocumentReferenceType))
            Me._supportingDocumentReference = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property SupportingDocumentReferenceSpecified() As Boolean
        Get
            Return Me.SupportingDocumentReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Each signature item is written as its own Signature element. SignatureSpecified keeps the
    ''' element out when no signature has been added.
    ''' </summary>
    <XmlElementAttribute("Signature")>
    Public Property Signature() As Collection(Of SignatureType)
        Get
            Return Me._signature
        End Get
        Private Set(ByVal value As Collection(Of SignatureType))
            Me._signature = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property SignatureSpecified() As Boolean
        Get
            Return Signature.Count <> 0
        End Get
    End Property

End Class

''' <summary>
''' This class is one entry in the certificate application's EndorserParty list. It has no
''' collections, so its constructor has nothing to initialise. All four children are marked
''' required.
''' </summary>
<SerializableAttribute(), _
 DebuggerStepThroughAttribute(), _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 XmlTypeAttribute("EndorserPartyType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 DesignerCategoryAttribute("code"), _
 XmlRootAttribute("EndorserParty", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class EndorserPartyType

    Private _RoleCode As RoleCodeType

    Private _SequenceNumeric As SequenceNumericType

    Private _Party As PartyType

    Private _SignatoryContact As ContactType

    Public Sub New()
        MyBase.New()
    End Sub

    <XmlElementAttribute("RoleCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property RoleCode() As RoleCodeType
        Get
            Return Me._RoleCode
        End Get
        Set(ByVal value As RoleCodeType)
            Me._RoleCode = value
        End Set
    End Property

    <XmlElementAttribute("SequenceNumeric", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property SequenceNumeric() As SequenceNumericType
        Get
            Return Me._SequenceNumeric
        End Get
        Set(ByVal value As SequenceNumericType)
            Me._SequenceNumeric = value
        End Set
    End Property

    ''' <summary>
    ''' Party and SignatoryContact carry no Namespace, so they are written in the aggregate
    ''' namespace. RoleCode and SequenceNumeric above are placed in the basic-components namespace.
    ''' </summary>
    <XmlElementAttribute("Party"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property Party() As PartyType
        Get
            Return Me._Party
        End Get
        Set(ByVal value As PartyType)
            Me._Party = value
        End Set
    End Property

    <XmlElementAttribute("SignatoryContact"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property SignatoryContact() As ContactType
        Get
            Return Me._SignatoryContact
        End Get
        Set(ByVal value As ContactType)
            Me._SignatoryContact = value
        End Set
    End Property

End Class

''' <summary>
''' This class is one entry in the certificate application's DocumentDistribution list, holding a
''' print qualifier, a copy count and a party. All three are required, and none of them is a
''' collection.
''' </summary>
<SerializableAttribute(), _
 DebuggerStepThroughAttribute(), _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 XmlTypeAttribute("DocumentDistributionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 DesignerCategoryAttribute("code"), _
 XmlRootAttribute("DocumentDistribution", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class DocumentDistributionType

    Private _PrintQualifier As PrintQualifierType

    Private _MaximumCopiesNumeric As MaximumCopiesNumericType

    Private _Party As PartyType

    Public Sub New()
        MyBase.New()
    End Sub

    <XmlElementAttribute("PrintQualifier", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property PrintQualifier() As PrintQualifierType
        Get
            Return Me._PrintQualifier
        End Get
        Set(ByVal value As PrintQualifierType)
            Me._PrintQualifier = value
        End Set
    End Property

    <XmlElementAttribute("MaximumCopiesNumeric", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property MaximumCopiesNumeric() As MaximumCopiesNumericType
        Get
            Return Me._MaximumCopiesNumeric
        End Get
        Set(ByVal value As MaximumCopiesNumericType)
            Me._MaximumCopiesNumeric = value
        End Set
    End Property

    ''' <summary>
    ''' Party reuses the same PartyType used by the certificate application's parties. Only the
    ''' element name Party distinguishes it here.
    ''' </summary>
    <XmlElementAttribute("Party"), RequiredAttribute(AllowEmptyStrings:=True)>
    Public Property Party() As PartyType
        Get
            Return Me._Party
        End Get
        Set(ByVal value As PartyType)
            Me._Party = value
        End Set
    End Property

End Class

''' <summary>
''' Every child of this class is optional, because no RequiredAttribute appears. An instance fresh
''' from the constructor passes validation and serializes as an empty CompletedTask element: the
''' scalar fields are Nothing and both Specified flags are False.
''' </summary>
<SerializableAttribute(), _
 DebuggerStepThroughAttribute(), _
 GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"), _
 XmlTypeAttribute("CompletedTaskType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
 DesignerCategoryAttribute("code"), _
 XmlRootAttribute("CompletedTask", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class CompletedTaskType

    Private _AnnualAverageAmount As AnnualAverageAmountType

    Private _TotalTaskAmount As TotalTaskAmountType

    Private _PartyCapacityAmount As PartyCapacityAmountType

    <XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)

    <XmlIgnoreAttribute()>
    Private _evidenceSupplied As Collection(Of EvidenceSuppliedType)

    Private _Period As PeriodType

    Private _RecipientCustomerParty As CustomerPartyType

    ''' <summary>
    ''' The three amount children live in the basic-components namespace. Each one is independent,
    ''' and none is derived from the others in this class.
    ''' </summary>
    <XmlElementAttribute("AnnualAverageAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AnnualAverageAmount() As AnnualAverageAmountType
        Get
            Return Me._AnnualAverageAmount
        End Get
        Set(ByVal value As AnnualAverageAmountType)
            Me._AnnualAverageAmount = value
        End Set
    End Property

    <XmlElementAttribute("TotalTaskAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TotalTaskAmount() As TotalTaskAmountType
        Get
            Return Me._TotalTaskAmount
        End Get
        Set(ByVal value As TotalTaskAmountType)
            Me._TotalTaskAmount = value
        End Set
    End Property

    <XmlElementAttribute("PartyCapacityAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PartyCapacityAmount() As PartyCapacityAmountType
        Get
            Return Me._PartyCapacityAmount
        End Get
        Set(ByVal value As PartyCapacityAmountType)
            Me._PartyCapacityAmount = value
        End Set
    End Property

    <XmlElementAttribute("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Only Description and EvidenceSupplied are collections, so these are the only fields created
    ''' here. The constructor again sits between properties without changing the element order.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._description = New Collection(Of DescriptionType)()
        Me._evidenceSupplied = New Collection(Of EvidenceSuppliedType)()
    End Sub

    ''' <summary>
    ''' Each EvidenceSupplied item becomes its own element in the aggregate namespace.
    ''' EvidenceSuppliedSpecified suppresses the element when the list is empty.
    ''' </summary>
    <XmlElementAttribute("EvidenceSupplied")>
    Public Property EvidenceSupplied() As Collection(Of EvidenceSuppliedType)
        Get
            Return Me._evidenceSupplied
        End Get
        Private Set(ByVal value As Collection(Of EvidenceSuppliedType))
            Me._evidenceSupplied = value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property EvidenceSuppliedSpecified() As Boolean
        Get
            Return EvidenceSupplied.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Period and RecipientCustomerParty have no Namespace, so they are written in the aggregate
    ''' namespace after the basic-component amounts and descriptions.
    ''' </summary>
    <XmlElementAttribute("Period")>
    Public Property Period() As PeriodType
        Get
            Return Me._Period
        End Get
        Set(ByVal value As PeriodType)
            Me._Period = value
        End Set
    End Property

    <XmlElementAttribute("RecipientCustomerParty")>
    Public Property RecipientCustomerParty() As CustomerPartyType
        Get
            Return Me._RecipientCustomerParty
        End Get
        Set(ByVal value As CustomerPartyType)
            Me._RecipientCustomerParty = value
        End Set
    End Property

End Class
