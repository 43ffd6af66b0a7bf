' Maps an identifier XML element onto a plain object that XmlSerializer reads and writes. The
' element's text content becomes Value, and up to seven optional attributes that describe the
' identification scheme become the Scheme properties. Each property is a bare get/set over its own
' private field, so the class only holds state and runs no checks. XmlSerializer does all the
' reading and writing, taking element, attribute and namespace names from the attributes on the
' class and its properties. The long list of included types lets a reference declared as
' IdentifierType carry any of those types through serialization and back.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' XmlType and XmlRoot both use the name IdentifierType in the CoreComponentTypeSchemaModule:2
''' namespace, so the type serializes alike as a document root or as a typed member. Each XmlInclude
''' registers a type ahead of time. When a member typed IdentifierType holds an instance of a listed
''' type, XmlSerializer writes an xsi:type attribute naming it, and on reading that xsi:type tells
''' it which type to build. An instance of an unlisted derived type makes serialization throw
''' InvalidOperationException. The Description texts hold CCTS metadata readable by reflection and
''' do not change the XML.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 SerializableAttribute(),  _
 Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000011</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">CCT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A character string to identify and distinguish uniquely, one instance of an object in an identification scheme from all other objects in the same scheme together with relevant supplementary information.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>"),  _
 DebuggerStepThroughAttribute(),  _
 DesignerCategoryAttribute("code"),  _
 XmlTypeAttribute("IdentifierType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 XmlRootAttribute("IdentifierType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2"),  _
 XmlIncludeAttribute(GetType(AccountIdType)),  _
 XmlIncludeAttribute(GetType(AdditionalAccountIdType)),  _
 XmlIncludeAttribute(GetType(AgencyIdType)),  _
 XmlIncludeAttribute(GetType(AircraftIdType)),  _
 XmlIncludeAttribute(GetType(AttributeIdType)),  _
 XmlIncludeAttribute(GetType(AuctionUriType)),  _
 XmlIncludeAttribute(GetType(AwardingCriterionIdType)),  _
 XmlIncludeAttribute(GetType(BarcodeSymbologyIdType)),  _
 XmlIncludeAttribute(GetType(BrokerAssignedIdType)),  _
 XmlIncludeAttribute(GetType(BusinessClassificationEvidenceIdType)),  _
 XmlIncludeAttribute(GetType(BusinessIdentityEvidenceIdType)),  _
 XmlIncludeAttribute(GetType(BuyerEventIdType)),  _
 XmlIncludeAttribute(GetType(BuyerProfileUriType)),  _
 XmlIncludeAttribute(GetType(CarrierAssignedIdType)),  _
 XmlIncludeAttribute(GetType(CompanyIdType)),  _
 XmlIncludeAttribute(GetType(ConsigneeAssignedIdType)),  _
 XmlIncludeAttribute(GetType(ConsignorAssignedIdType)),  _
 XmlIncludeAttribute(GetType(ConsumptionIdType)),  _
 XmlIncludeAttribute(GetType(ConsumptionReportIdType)),  _
 XmlIncludeAttribute(GetType(ContractedCarrierAssignedIdType)),  _
 XmlIncludeAttribute(GetType(ContractFolderIdType)),  _
 XmlIncludeAttribute(GetType(CustomerAssignedAccountIdType)),  _
 XmlIncludeAttribute(GetType(CustomizationIdType)),  _
 XmlIncludeAttribute(GetType(Cv2IdType)),  _
 XmlIncludeAttribute(GetType(DocumentIdType)),  _
 XmlIncludeAttribute(GetType(EconomicOperatorRegistryUriType)),  _
 XmlIncludeAttribute(GetType(EndpointIdType)),  _
 XmlIncludeAttribute(GetType(ExchangeMarketIdType)),  _
 XmlIncludeAttribute(GetType(ExtendedIdType)),  _
 XmlIncludeAttribute(GetType(ExtensionAgencyIdType)),  _
 XmlIncludeAttribute(GetType(ExtensionAgencyUriType)),  _
 XmlIncludeAttribute(GetType(ExtensionUriType)),  _
 XmlIncludeAttribute(GetType(ExtensionVersionIdType)),  _
 XmlIncludeAttribute(GetType(FreightForwarderAssignedIdType)),  _
 XmlIncludeAttribute(GetType(HazardClassIdType)),  _
 XmlIncludeAttribute(GetType(ChipApplicationIdType)),  _
 XmlIncludeAttribute(GetType(IdentificationIdType)),  _
 XmlIncludeAttribute(GetType(IdentifierType)),  _
 XmlIncludeAttribute(GetType(IdType)),  _
 XmlIncludeAttribute(GetType(ImmobilizationCertificateIdType)),  _
 XmlIncludeAttribute(GetType(InformationUriType)),  _
 XmlIncludeAttribute(GetType(InstructionIdType)),  _
 XmlIncludeAttribute(GetType(IssueNumberIdType)),  _
 XmlIncludeAttribute(GetType(IssuerIdType)),  _
 XmlIncludeAttribute(GetType(JourneyIdType)),  _
 XmlIncludeAttribute(GetType(LanguageIdType)),  _
 XmlIncludeAttribute(GetType(LicensePlateIdType)),  _
 XmlIncludeAttribute(GetType(LineIdType)),  _
 XmlIncludeAttribute(GetType(LoadingSequenceIdType)),  _
 XmlIncludeAttribute(GetType(LocationIdType)),  _
 XmlIncludeAttribute(GetType(LogoReferenceIdType)),  _
 XmlIncludeAttribute(GetType(LotNumberIdType)),  _
 XmlIncludeAttribute(GetType(LowerOrangeHazardPlacardIdType)),  _
 XmlIncludeAttribute(GetType(MarkingIdType)),  _
 XmlIncludeAttribute(GetType(NationalityIdType)),  _
 XmlIncludeAttribute(GetType(NetworkIdType)),  _
 XmlIncludeAttribute(GetType(OntologyUriType)),  _
 XmlIncludeAttribute(GetType(OpenTenderIdType)),  _
 XmlIncludeAttribute(GetType(OriginalContractingSystemIdType)),  _
 XmlIncludeAttribute(GetType(OriginalJobIdType)),  _
 XmlIncludeAttribute(GetType(ParentDocumentIdType)),  _
 XmlIncludeAttribute(GetType(ParentDocumentLineReferenceIdType)),  _
 XmlIncludeAttribute(GetType(ParentDocumentVersionIdType)),  _
 XmlIncludeAttribute(GetType(PaymentIdType)),  _
 XmlIncludeAttribute(GetType(PaymentMeansIdType)),  _
 XmlIncludeAttribute(GetType(PaymentTermsDetailsUriType)),  _
 XmlIncludeAttribute(GetType(PerformingCarrierAssignedIdType)),  _
 XmlIncludeAttribute(GetType(PrepaidPaymentReferenceIdType)),  _
 XmlIncludeAttribute(GetType(PreviousJobIdType)),  _
 XmlIncludeAttribute(GetType(PreviousVersionIdType)),  _
 XmlIncludeAttribute(GetType(PrimaryAccountNumberIdType)),  _
 XmlIncludeAttribute(GetType(ProductTraceIdType)),  _
 XmlIncludeAttribute(GetType(ProfileExecutionIdType)),  _
 XmlIncludeAttribute(GetType(ProfileIdType)),  _
 XmlIncludeAttribute(GetType(RadioCallSignIdType)),  _
 XmlIncludeAttribute(GetType(RailCarIdType)),  _
 XmlIncludeAttribute(GetType(ReferencedConsignmentIdType)),  _
 XmlIncludeAttribute(GetType(ReferenceIdType)),  _
 XmlIncludeAttribute(GetType(RegistrationIdType)),  _
 XmlIncludeAttribute(GetType(RegistrationNationalityIdType)),  _
 XmlIncludeAttribute(GetType(ReleaseIdType)),  _
 XmlIncludeAttribute(GetType(RequestForQuotationLineIdType)),  _
 XmlIncludeAttribute(GetType(RequiredCustomsIdType)),  _
 XmlIncludeAttribute(GetType(RevisedForecastLineIdType)),  _
 XmlIncludeAttribute(GetType(SalesOrderIdType)),  _
 XmlIncludeAttribute(GetType(SalesOrderLineIdType)),  _
 XmlIncludeAttribute(GetType(SecurityIdType)),  _
 XmlIncludeAttribute(GetType(SellerEventIdType)),  _
 XmlIncludeAttribute(GetType(SequenceIdType)),  _
 XmlIncludeAttribute(GetType(SequenceNumberIdType)),  _
 XmlIncludeAttribute(GetType(SerialIdType)),  _
 XmlIncludeAttribute(GetType(ShippingOrderIdType)),  _
 XmlIncludeAttribute(GetType(SchemeUriType)),  _
 XmlIncludeAttribute(GetType(SignatureIdType)),  _
 XmlIncludeAttribute(GetType(SpecificationIdType)),  _
 XmlIncludeAttribute(GetType(SubscriberIdType)),  _
 XmlIncludeAttribute(GetType(SuccessiveSequenceIdType)),  _
 XmlIncludeAttribute(GetType(SupplierAssignedAccountIdType)),  _
 XmlIncludeAttribute(GetType(TenderEnvelopeIdType)),  _
 XmlIncludeAttribute(GetType(TraceIdType)),  _
 XmlIncludeAttribute(GetType(TrackingIdType)),  _
 XmlIncludeAttribute(GetType(TrainIdType)),  _
 XmlIncludeAttribute(GetType(TransportationServiceDetailsUriType)),  _
 XmlIncludeAttribute(GetType(TransportExecutionPlanReferenceIdType)),  _
 XmlIncludeAttribute(GetType(UblVersionIdType)),  _
 XmlIncludeAttribute(GetType(UpperOrangeHazardPlacardIdType)),  _
 XmlIncludeAttribute(GetType(UriType)),  _
 XmlIncludeAttribute(GetType(UuidType)),  _
 XmlIncludeAttribute(GetType(ValidatorIdType)),  _
 XmlIncludeAttribute(GetType(VariantIdType)),  _
 XmlIncludeAttribute(GetType(VersionIdType)),  _
 XmlIncludeAttribute(GetType(VesselIdType)),  _
 XmlIncludeAttribute(GetType(WebsiteUriType))>  _
Public Class IdentifierType
    
    ''' <summary>
    ''' Holds the element's character content. Like every field here it starts as Nothing, because
    ''' no constructor is declared; the implicit public parameterless constructor is also what
    ''' XmlSerializer uses to create instances while reading.
    ''' </summary>
    Private _Value As String
    
    ''' <summary>
    ''' Backing store for schemeID. While it is Nothing, XmlSerializer leaves the attribute out of
    ''' the output, and a document without the attribute leaves it Nothing on reading.
    ''' </summary>
    Private _SchemeId As String
    
    ''' <summary>
    ''' Backing store for schemeName, with the same Nothing-means-absent behaviour as every other
    ''' attribute field in this class.
    ''' </summary>
    Private _SchemeName As String
    
    ''' <summary>
    ''' Backing store for schemeAgencyID. Nothing in the class fills it in when the attribute is
    ''' absent.
    ''' </summary>
    Private _SchemeAgencyId As String
    
    ''' <summary>
    ''' Backing store for schemeAgencyName, set only through SchemeAgencyName.
    ''' </summary>
    Private _SchemeAgencyName As String
    
    ''' <summary>
    ''' Backing store for schemeVersionID, kept as raw text.
    ''' </summary>
    Private _SchemeVersionId As String
    
    ''' <summary>
    ''' Backing store for schemeDataURI. It is a String, not System.Uri, so no URI parsing ever
    ''' happens on it.
    ''' </summary>
    Private _SchemeDataUri As String
    
    ''' <summary>
    ''' Backing store for schemeURI, separate from the schemeDataURI field above it.
    ''' </summary>
    Private _SchemeUri As String
    
    ''' <summary>
    ''' XmlText binds this property to the element's own text instead of a child element or
    ''' attribute. For example, reading an element with schemeID="a" and content 123 gives Value
    ''' "123" and SchemeId "a". A type may carry XmlText on only one member.
    ''' </summary>
    <XmlTextAttribute()>  _
    Public Property Value As String
        Get
            ' Applies no trimming or conversion, so the caller gets back exactly what the
            ' serializer or caller stored.
            Return Me._Value
        End Get
        Set
            ' Any string is accepted, including Nothing and the empty string. With Nothing, the
            ' serializer writes no text, leaving an element that carries only its attributes.
            Me._Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' Serialized as the unqualified attribute schemeID. XML names are case-sensitive, so an
    ''' attribute spelled schemeId in a document is treated as unknown and does not populate this
    ''' property.
    ''' </summary>
    <XmlAttributeAttribute("schemeID"),  _
     Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000011-SC2</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The identification of the identification scheme.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    Public Property SchemeId As String
        Get
            ' Returns the stored scheme identifier as is; nothing here checks it against a list of
            ' known schemes.
            Return Me._SchemeId
        End Get
        Set
            ' Stores the value without validation, so an empty string is kept and written as an
            ' empty attribute, unlike Nothing, which drops the attribute.
            Me._SchemeId = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlAttribute with no Namespace argument writes schemeName without a namespace prefix, even
    ''' though the element itself is in the CoreComponentTypeSchemaModule:2 namespace.
    ''' </summary>
    <XmlAttributeAttribute("schemeName"),  _
     Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000011-SC3</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme. Name. Text</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The name of the identification scheme.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Name</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    Public Property SchemeName As String
        Get
            ' Returns the scheme's display name exactly as read or assigned.
            Return Me._SchemeName
        End Get
        Set
            ' Accepts any text; there is no length limit or check that it agrees with SchemeId.
            Me._SchemeName = value
        End Set
    End Property
    
    ''' <summary>
    ''' The Description's usage rule speaks of a default code list, but the property holds no
    ''' default. An absent schemeAgencyID reads back as Nothing, and a caller that relies on the
    ''' default must apply it itself.
    ''' </summary>
    <XmlAttributeAttribute("schemeAgencyID"),  _
     Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000011-SC4</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme Agency. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The identification of the agency that maintains the identification scheme.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme Agency</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType> <ccts:UsageRule xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Defaults to the UN/EDIFACT data element 3055 code list.</ccts:UsageRule>")>  _
    Public Property SchemeAgencyId As String
        Get
            ' Returns Nothing whenever the attribute was missing from the input.
            Return Me._SchemeAgencyId
        End Get
        Set
            ' Stores the agency identifier without checking it against any code list.
            Me._SchemeAgencyId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to schemeAgencyName. It is independent of SchemeAgencyId, so a document may carry
    ''' either one, both or neither.
    ''' </summary>
    <XmlAttributeAttribute("schemeAgencyName"),  _
     Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000011-SC5</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme Agency. Name. Text</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The name of the agency that maintains the identification scheme.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme Agency</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Agency Name</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    Public Property SchemeAgencyName As String
        Get
            ' Returns the agency name unchanged.
            Return Me._SchemeAgencyName
        End Get
        Set
            ' Stores the agency name with no link to SchemeAgencyId.
            Me._SchemeAgencyName = value
        End Set
    End Property
    
    ''' <summary>
    ''' Typed as String, so a version is kept as text and never parsed as a number. For example,
    ''' 2.10 and 2.1 stay two distinct values.
    ''' </summary>
    <XmlAttributeAttribute("schemeVersionID"),  _
     Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000011-SC6</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme. Version. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The version of the identification scheme.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Version</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    Public Property SchemeVersionId As String
        Get
            ' Returns the version text exactly as stored.
            Return Me._SchemeVersionId
        End Get
        Set
            ' Any text is stored, including values that do not look like version numbers.
            Me._SchemeVersionId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Because the type is String, XmlSerializer does not check URI syntax, so a relative or
    ''' malformed schemeDataURI survives a read and write unchanged.
    ''' </summary>
    <XmlAttributeAttribute("schemeDataURI"),  _
     Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000011-SC7</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme Data. Uniform Resource. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The Uniform Resource Identifier that identifies where the identification scheme data is located.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme Data</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Uniform Resource Identifier</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    Public Property SchemeDataUri As String
        Get
            ' Returns the data location as raw text; callers that need a Uri must parse it
            ' themselves.
            Return Me._SchemeDataUri
        End Get
        Set
            ' Stores the text without normalising or validating it.
            Me._SchemeDataUri = value
        End Set
    End Property
    
    ''' <summary>
    ''' Maps to schemeURI, the scheme's own location, while SchemeDataUri maps to schemeDataURI.
    ''' Both attribute names end in uppercase URI, while the property names use Uri.
    ''' </summary>
    <XmlAttributeAttribute("schemeURI"),  _
     Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000011-SC8</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme. Uniform Resource. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The Uniform Resource Identifier that identifies where the identification scheme is located.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification Scheme</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Uniform Resource Identifier</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
    Public Property SchemeUri As String
        Get
            ' Returns the scheme location text as stored.
            Return Me._SchemeUri
        End Get
        Set
            ' Last accessor of the class; like the others, it assigns with no side effects and
            ' raises no change notification.
            Me._SchemeUri = value
        End Set
    End Property
End Class
