' Models four UBL common aggregate components as property-bag classes that XmlSerializer maps to
' and from XML: a branch, a financial institution, a document reference and an attachment. Each
' property is one child element. Leaf values carry the CommonBasicComponents-2 namespace
' explicitly; members without a namespace inherit the CommonAggregateComponents-2 namespace of
' their declaring type and hold another aggregate. Nesting runs from BranchType into
' FinancialInstitutionType and from DocumentReferenceType into AttachmentType. Repeating elements
' live in collections created up front, and read-only Specified flags keep empty lists out of the
' output.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' The XmlInclude entries register Branch and FinancialInstitutionBranch. This lets instances of
''' either be written or read, marked by xsi:type, wherever a BranchType is declared, without
''' passing extra types to the XmlSerializer constructor.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    SerializableAttribute(),
    DebuggerStepThroughAttribute(),
    DesignerCategoryAttribute("code"),
    XmlTypeAttribute("BranchType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
    XmlIncludeAttribute(GetType(Branch)),
    XmlIncludeAttribute(GetType(FinancialInstitutionBranch))>
Public Class BranchType

    Private _Id As IdType

    Private _Name As NameType

    Private _FinancialInstitution As FinancialInstitutionType

    Private _Address As AddressType


    ''' <summary>
    ''' Leaf elements such as ID and Name are placed in the basic-components namespace explicitly. A
    ''' null value simply omits the element when writing, because the attribute does not set
    ''' IsNullable.
    ''' </summary>
    <XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property


    <XmlElementAttribute("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name() As NameType
        Get
            Return Me._Name
        End Get
        Set(ByVal value As NameType)
            Me._Name = value
        End Set
    End Property


    ''' <summary>
    ''' With no Namespace argument, FinancialInstitution and Address are serialized in the
    ''' aggregate-components namespace taken from BranchType's XmlType. Giving either an explicit
    ''' namespace would change the qualified element names that documents must use.
    ''' </summary>
    <XmlElementAttribute("FinancialInstitution")>
    Public Property FinancialInstitution() As FinancialInstitutionType
        Get
            Return Me._FinancialInstitution
        End Get
        Set(ByVal value As FinancialInstitutionType)
            Me._FinancialInstitution = value
        End Set
    End Property


    <XmlElementAttribute("Address")>
    Public Property Address() As AddressType
        Get
            Return Me._Address
        End Get
        Set(ByVal value As AddressType)
            Me._Address = value
        End Set
    End Property

End Class


''' <summary>
''' XmlRoot lets a FinancialInstitutionType be serialized on its own as a top-level
''' FinancialInstitution element; when it is nested inside BranchType, the element name comes from
''' the property attribute instead. It has no branch member, so the branch-to-institution nesting
''' stops here.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    SerializableAttribute(),
    DebuggerStepThroughAttribute(),
    DesignerCategoryAttribute("code"),
    XmlTypeAttribute("FinancialInstitutionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
    XmlRootAttribute("FinancialInstitution", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class FinancialInstitutionType

    Private _Id As IdType

    Private _Name As NameType

    Private _Address As AddressType


    <XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property


    <XmlElementAttribute("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name() As NameType
        Get
            Return Me._Name
        End Get
        Set(ByVal value As NameType)
            Me._Name = value
        End Set
    End Property


    ''' <summary>
    ''' Uses the same AddressType as BranchType.Address, so one address shape appears at both
    ''' levels; null leaves the element out.
    ''' </summary>
    <XmlElementAttribute("Address")>
    Public Property Address() As AddressType
        Get
            Return Me._Address
        End Get
        Set(ByVal value As AddressType)
            Me._Address = value
        End Set
    End Property

End Class


''' <summary>
''' Each XmlInclude registers one derived reference kind, so the serializer can accept or emit it
''' where a DocumentReferenceType is declared. A derived class missing from this list, and not
''' otherwise passed to the serializer, makes serialization of its instances fail with an
''' InvalidOperationException reporting an unexpected type.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    SerializableAttribute(),
    DebuggerStepThroughAttribute(),
    DesignerCategoryAttribute("code"),
    XmlTypeAttribute("DocumentReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
    XmlIncludeAttribute(GetType(AdditionalDocumentReference)),
    XmlIncludeAttribute(GetType(CallForTendersDocumentReference)),
    XmlIncludeAttribute(GetType(CatalogueDocumentReference)),
    XmlIncludeAttribute(GetType(ContractDocumentReference)),
    XmlIncludeAttribute(GetType(ContractualDocumentReference)),
    XmlIncludeAttribute(GetType(CreditNoteDocumentReference)),
    XmlIncludeAttribute(GetType(DebitNoteDocumentReference)),
    XmlIncludeAttribute(GetType(DespatchDocumentReference)),
    XmlIncludeAttribute(GetType(DocumentReference)),
    XmlIncludeAttribute(GetType(EmploymentLegislationDocumentReference)),
    XmlIncludeAttribute(GetType(EnvironmentalLegislationDocumentReference)),
    XmlIncludeAttribute(GetType(EvidenceDocumentReference)),
    XmlIncludeAttribute(GetType(FiscalLegislationDocumentReference)),
    XmlIncludeAttribute(GetType(GuaranteeDocumentReference)),
    XmlIncludeAttribute(GetType(GuidanceDocumentReference)),
    XmlIncludeAttribute(GetType(IdentityDocumentReference)),
    XmlIncludeAttribute(GetType(InvoiceDocumentReference)),
    XmlIncludeAttribute(GetType(ItemSpecificationDocumentReference)),
    XmlIncludeAttribute(GetType(LegalDocumentReference)),
    XmlIncludeAttribute(GetType(MandateDocumentReference)),
    XmlIncludeAttribute(GetType(MinutesDocumentReference)),
    XmlIncludeAttribute(GetType(NoticeDocumentReference)),
    XmlIncludeAttribute(GetType(OrderDocumentReference)),
    XmlIncludeAttribute(GetType(OriginalDocumentReference)),
    XmlIncludeAttribute(GetType(OriginatorDocumentReference)),
    XmlIncludeAttribute(GetType(ParentDocumentReference)),
    XmlIncludeAttribute(GetType(PreviousDocumentReference)),
    XmlIncludeAttribute(GetType(ProcurementLegislationDocumentReference)),
    XmlIncludeAttribute(GetType(QuotationDocumentReference)),
    XmlIncludeAttribute(GetType(ReceiptDocumentReference)),
    XmlIncludeAttribute(GetType(RegistryCertificateDocumentReference)),
    XmlIncludeAttribute(GetType(ReminderDocumentReference)),
    XmlIncludeAttribute(GetType(ReplacedNoticeDocumentReference)),
    XmlIncludeAttribute(GetType(RequestedDocumentReference)),
    XmlIncludeAttribute(GetType(RequestForQuotationDocumentReference)),
    XmlIncludeAttribute(GetType(ResolutionDocumentReference)),
    XmlIncludeAttribute(GetType(SelfBilledCreditNoteDocumentReference)),
    XmlIncludeAttribute(GetType(SelfBilledInvoiceDocumentReference)),
    XmlIncludeAttribute(GetType(ShipmentDocumentReference)),
    XmlIncludeAttribute(GetType(StatementDocumentReference)),
    XmlIncludeAttribute(GetType(SupportingDocumentReference)),
    XmlIncludeAttribute(GetType(TechnicalDocumentReference)),
    XmlIncludeAttribute(GetType(TemplateDocumentReference)),
    XmlIncludeAttribute(GetType(TenderDocumentReference)),
    XmlIncludeAttribute(GetType(TendererQualificationDocumentReference)),
    XmlIncludeAttribute(GetType(TransportationStatusRequestDocumentReference)),
    XmlIncludeAttribute(GetType(TransportExecutionPlanDocumentReference)),
    XmlIncludeAttribute(GetType(TransportExecutionPlanRequestDocumentReference)),
    XmlIncludeAttribute(GetType(TransportProgressStatusRequestDocumentReference)),
    XmlIncludeAttribute(GetType(TransportServiceDescriptionDocumentReference)),
    XmlIncludeAttribute(GetType(TransportServiceDescriptionRequestDocumentReference)),
    XmlIncludeAttribute(GetType(WorkOrderDocumentReference))>
Public Class DocumentReferenceType

    ''' <summary>
    ''' Backing fields stay Nothing until assigned, and XmlSerializer leaves them Nothing when the
    ''' matching element is absent from the input, so readers must null-check every single-valued
    ''' member.
    ''' </summary>
    Private _Id As IdType

    Private _CopyIndicator As CopyIndicatorType

    Private _Uuid As UuidType

    Private _IssueDate As IssueDateType

    Private _IssueTime As IssueTimeType

    Private _DocumentTypeCode As DocumentTypeCodeType

    Private _DocumentType As DocumentTypeType

    ''' <summary>
    ''' Created at construction because XPath has only a private setter. When reading, XmlSerializer
    ''' adds parsed items into this existing instance through the getter, and XPathSpecified reads
    ''' its Count, so it must never be Nothing.
    ''' </summary>
    <XmlIgnore>
    Private _xPath As Collection(Of XPathType) = New Collection(Of XPathType)()

    Private _LanguageId As LanguageIdType

    Private _LocaleCode As LocaleCodeType

    Private _VersionId As VersionIdType

    Private _DocumentStatusCode As DocumentStatusCodeType

    ''' <summary>
    ''' Also created up front, so DocumentDescriptionSpecified and callers can count or add items
    ''' without a null check.
    ''' </summary>
    <XmlIgnore>
    Private _documentDescription As Collection(Of DocumentDescriptionType) = New Collection(Of DocumentDescriptionType)()

    Private _Attachment As AttachmentType

    Private _ValidityPeriod As PeriodType

    Private _IssuerParty As PartyType

    Private _ResultOfVerification As ResultOfVerificationType


    ''' <summary>
    ''' Required matters only to DataAnnotations validation; XmlSerializer ignores it. Because
    ''' IdType is not a string, AllowEmptyStrings has no effect and the check reduces to a null
    ''' test: Id = Nothing fails Validator, while any IdType instance passes, whatever it contains.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set(ByVal value As IdType)
            Me._Id = value
        End Set
    End Property


    <XmlElementAttribute("CopyIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CopyIndicator() As CopyIndicatorType
        Get
            Return Me._CopyIndicator
        End Get
        Set(ByVal value As CopyIndicatorType)
            Me._CopyIndicator = value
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


    <XmlElementAttribute("DocumentTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DocumentTypeCode() As DocumentTypeCodeType
        Get
            Return Me._DocumentTypeCode
        End Get
        Set(ByVal value As DocumentTypeCodeType)
            Me._DocumentTypeCode = value
        End Set
    End Property


    <XmlElementAttribute("DocumentType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DocumentType() As DocumentTypeType
        Get
            Return Me._DocumentType
        End Get
        Set(ByVal value As DocumentTypeType)
            Me._DocumentType = value
        End Set
    End Property


    ''' <summary>
    ''' XmlElement on a collection writes each item as a sibling XPath element with no wrapper, so
    ''' two items yield two consecutive XPath elements. Since the setter is private, callers change
    ''' the contents instead of replacing the collection.
    ''' </summary>
    <XmlElementAttribute("XPath", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property XPath() As Collection(Of XPathType)
        Get
            Return Me._xPath
        End Get
        Private Set(ByVal value As Collection(Of XPathType))
            Me._xPath = value
        End Set
    End Property


    ''' <summary>
    ''' XmlSerializer pairs a member named XPathSpecified with XPath and writes the XPath elements
    ''' only when it returns True. An empty collection gives Count 0, then False, then no output.
    ''' XmlIgnore stops the flag itself from becoming an element. Having no setter means that
    ''' reading a document does not set it, so it always reflects the collection.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property XPathSpecified() As Boolean
        Get
            Return Me.XPath.Count <> 0
        End Get
    End Property


    <XmlElementAttribute("LanguageID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LanguageId() As LanguageIdType
        Get
            Return Me._LanguageId
        End Get
        Set(ByVal value As LanguageIdType)
            Me._LanguageId = value
        End Set
    End Property


    <XmlElementAttribute("LocaleCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LocaleCode() As LocaleCodeType
        Get
            Return Me._LocaleCode
        End Get
        Set(ByVal value As LocaleCodeType)
            Me._LocaleCode = value
        End Set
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


    <XmlElementAttribute("DocumentStatusCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DocumentStatusCode() As DocumentStatusCodeType
        Get
            Return Me._DocumentStatusCode
        End Get
        Set(ByVal value As DocumentStatusCodeType)
            Me._DocumentStatusCode = value
        End Set
    End Property


    ''' <summary>
    ''' Items serialize as repeated DocumentDescription siblings in the collection's order, with no
    ''' wrapper element.
    ''' </summary>
    <XmlElementAttribute("DocumentDescription", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DocumentDescription() As Collection(Of DocumentDescriptionType)
        Get
            Return Me._documentDescription
        End Get
        Set(ByVal value As Collection(Of DocumentDescriptionType))
            ' The public setter accepts any collection. DocumentDescriptionSpecified reads Count
            ' without a null check, so assign an empty collection rather than Nothing to clear the
            ' descriptions.
            Me._documentDescription = value
        End Set
    End Property


    ''' <summary>
    ''' Follows the same rule as XPathSpecified: with three descriptions it returns True and all
    ''' three are written; with none, no DocumentDescription element appears.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property DocumentDescriptionSpecified() As Boolean
        Get
            Return Me.DocumentDescription.Count <> 0
        End Get
    End Property


    ''' <summary>
    ''' Attachment, ValidityPeriod, IssuerParty and ResultOfVerification carry no Namespace, so they
    ''' are written in this type's aggregate-components namespace, unlike the basic leaf elements
    ''' above them.
    ''' </summary>
    <XmlElementAttribute("Attachment")>
    Public Property Attachment() As AttachmentType
        Get
            Return Me._Attachment
        End Get
        Set(ByVal value As AttachmentType)
            Me._Attachment = value
        End Set
    End Property


    <XmlElementAttribute("ValidityPeriod")>
    Public Property ValidityPeriod() As PeriodType
        Get
            Return Me._ValidityPeriod
        End Get
        Set(ByVal value As PeriodType)
            Me._ValidityPeriod = value
        End Set
    End Property


    <XmlElementAttribute("IssuerParty")>
    Public Property IssuerParty() As PartyType
        Get
            Return Me._IssuerParty
        End Get
        Set(ByVal value As PartyType)
            Me._IssuerParty = value
        End Set
    End Property


    <XmlElementAttribute("ResultOfVerification")>
    Public Property ResultOfVerification() As ResultOfVerificationType
        Get
            Return Me._ResultOfVerification
        End Get
        Set(ByVal value As ResultOfVerificationType)
            Me._ResultOfVerification = value
        End Set
    End Property

End Class


''' <summary>
''' The XmlInclude entries let Attachment and DigitalSignatureAttachment instances stand wherever
''' AttachmentType is declared, such as DocumentReferenceType.Attachment, with xsi:type telling the
''' serializer which class to build when reading.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
    SerializableAttribute(),
    DebuggerStepThroughAttribute(),
    DesignerCategoryAttribute("code"),
    XmlTypeAttribute("AttachmentType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
    XmlIncludeAttribute(GetType(Attachment)),
    XmlIncludeAttribute(GetType(DigitalSignatureAttachment))>
Public Class AttachmentType

    Private _EmbeddedDocumentBinaryObject As EmbeddedDocumentBinaryObjectType

    Private _ExternalReference As ExternalReferenceType


    ''' <summary>
    ''' The embedded binary object and the external reference are independent properties. Nothing in
    ''' this class requires exactly one of them, so a caller may set both, either or neither, and
    ''' each non-null one is written.
    ''' </summary>
    <XmlElementAttribute("EmbeddedDocumentBinaryObject", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EmbeddedDocumentBinaryObject() As EmbeddedDocumentBinaryObjectType
        Get
            Return Me._EmbeddedDocumentBinaryObject
        End Get
        Set(ByVal value As EmbeddedDocumentBinaryObjectType)
            Me._EmbeddedDocumentBinaryObject = value
        End Set
    End Property


    ''' <summary>
    ''' Null leaves the ExternalReference element out; when present, its element name sits in this
    ''' type's aggregate-components namespace, not the basic one used just above.
    ''' </summary>
    <XmlElementAttribute("ExternalReference")>
    Public Property ExternalReference() As ExternalReferenceType
        Get
            Return Me._ExternalReference
        End Get
        Set(ByVal value As ExternalReferenceType)
            Me._ExternalReference = value
        End Set
    End Property

End Class
