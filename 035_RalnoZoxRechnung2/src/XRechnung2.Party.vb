' Maps the UBL party aggregate and two of its child aggregates onto classes that XmlSerializer can
' read and write. PartyType keeps its repeatable children in collections that the constructor
' creates, so a new instance starts with seven empty lists, none of them Nothing. Each list has a
' read-only companion whose name ends in Specified, and XmlSerializer consults it, so an empty
' list produces no element at all. Single-valued children are auto-properties that stay Nothing
' until set, and XmlSerializer writes no element for Nothing. PartyIdentificationType and
' PartyNameType each wrap one element marked Required for DataAnnotations validation.
Imports System.ComponentModel.DataAnnotations

''' <summary>
''' The XmlInclude list tells a serializer built for PartyType, or for a type holding it, about each
''' listed party class in advance. A listed subclass instance stored in a PartyType-typed member is
''' then written with an xsi:type attribute and read back as that class. Elements whose attribute
''' gives no Namespace, such as PartyIdentification or Contact, take the CommonAggregateComponents
''' namespace set here. Basic values name CommonBasicComponents explicitly.
''' </summary>
<System.SerializableAttribute()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlTypeAttribute("PartyType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlInclude(GetType(AdditionalInformationParty))>
<System.Xml.Serialization.XmlInclude(GetType(AgentParty))>
<System.Xml.Serialization.XmlInclude(GetType(AppealInformationParty))>
<System.Xml.Serialization.XmlInclude(GetType(AppealReceiverParty))>
<System.Xml.Serialization.XmlInclude(GetType(BeneficiaryParty))>
<System.Xml.Serialization.XmlInclude(GetType(BillOfLadingHolderParty))>
<System.Xml.Serialization.XmlInclude(GetType(BillToParty))>
<System.Xml.Serialization.XmlInclude(GetType(CarrierParty))>
<System.Xml.Serialization.XmlInclude(GetType(ConsigneeParty))>
<System.Xml.Serialization.XmlInclude(GetType(ConsignorParty))>
<System.Xml.Serialization.XmlInclude(GetType(ContactParty))>
<System.Xml.Serialization.XmlInclude(GetType(ContractResponsibleParty))>
<System.Xml.Serialization.XmlInclude(GetType(CustomsAgentParty))>
<System.Xml.Serialization.XmlInclude(GetType(DeliveryParty))>
<System.Xml.Serialization.XmlInclude(GetType(DespatchParty))>
<System.Xml.Serialization.XmlInclude(GetType(DocumentProviderParty))>
<System.Xml.Serialization.XmlInclude(GetType(EvidenceIssuingParty))>
<System.Xml.Serialization.XmlInclude(GetType(ExporterParty))>
<System.Xml.Serialization.XmlInclude(GetType(FinalDeliveryParty))>
<System.Xml.Serialization.XmlInclude(GetType(FinancingParty))>
<System.Xml.Serialization.XmlInclude(GetType(FreightForwarderParty))>
<System.Xml.Serialization.XmlInclude(GetType(GuarantorParty))>
<System.Xml.Serialization.XmlInclude(GetType(HazardousItemNotificationParty))>
<System.Xml.Serialization.XmlInclude(GetType(HeadOfficeParty))>
<System.Xml.Serialization.XmlInclude(GetType(ImporterParty))>
<System.Xml.Serialization.XmlInclude(GetType(InformationContentProviderParty))>
<System.Xml.Serialization.XmlInclude(GetType(InsuranceParty))>
<System.Xml.Serialization.XmlInclude(GetType(InterestedParty))>
<System.Xml.Serialization.XmlInclude(GetType(InventoryReportingParty))>
<System.Xml.Serialization.XmlInclude(GetType(IssuerParty))>
<System.Xml.Serialization.XmlInclude(GetType(LoadingProofParty))>
<System.Xml.Serialization.XmlInclude(GetType(LogisticsOperatorParty))>
<System.Xml.Serialization.XmlInclude(GetType(ManufacturerParty))>
<System.Xml.Serialization.XmlInclude(GetType(MediationParty))>
<System.Xml.Serialization.XmlInclude(GetType(MortgageHolderParty))>
<System.Xml.Serialization.XmlInclude(GetType(NotaryParty))>
<System.Xml.Serialization.XmlInclude(GetType(NotifyParty))>
<System.Xml.Serialization.XmlInclude(GetType(OperatingParty))>
<System.Xml.Serialization.XmlInclude(GetType(OriginalDespatchParty))>
<System.Xml.Serialization.XmlInclude(GetType(OriginatorParty))>
<System.Xml.Serialization.XmlInclude(GetType(OwnerParty))>
<System.Xml.Serialization.XmlInclude(GetType(Party))>
<System.Xml.Serialization.XmlInclude(GetType(PayeeParty))>
<System.Xml.Serialization.XmlInclude(GetType(PayerParty))>
<System.Xml.Serialization.XmlInclude(GetType(PerformingCarrierParty))>
<System.Xml.Serialization.XmlInclude(GetType(PickupParty))>
<System.Xml.Serialization.XmlInclude(GetType(PreparationParty))>
<System.Xml.Serialization.XmlInclude(GetType(PreSelectedParty))>
<System.Xml.Serialization.XmlInclude(GetType(ProviderParty))>
<System.Xml.Serialization.XmlInclude(GetType(ReceiverParty))>
<System.Xml.Serialization.XmlInclude(GetType(RecipientParty))>
<System.Xml.Serialization.XmlInclude(GetType(ResponsibleTransportServiceProviderParty))>
<System.Xml.Serialization.XmlInclude(GetType(SenderParty))>
<System.Xml.Serialization.XmlInclude(GetType(SignatoryParty))>
<System.Xml.Serialization.XmlInclude(GetType(SourceIssuerParty))>
<System.Xml.Serialization.XmlInclude(GetType(SubcontractorParty))>
<System.Xml.Serialization.XmlInclude(GetType(SubscriberParty))>
<System.Xml.Serialization.XmlInclude(GetType(SubstituteCarrierParty))>
<System.Xml.Serialization.XmlInclude(GetType(TaxRepresentativeParty))>
<System.Xml.Serialization.XmlInclude(GetType(TendererParty))>
<System.Xml.Serialization.XmlInclude(GetType(TenderEvaluationParty))>
<System.Xml.Serialization.XmlInclude(GetType(TenderRecipientParty))>
<System.Xml.Serialization.XmlInclude(GetType(TerminalOperatorParty))>
<System.Xml.Serialization.XmlInclude(GetType(TransportAdvisorParty))>
<System.Xml.Serialization.XmlInclude(GetType(TransportServiceProviderParty))>
<System.Xml.Serialization.XmlInclude(GetType(TransportUserParty))>
<System.Xml.Serialization.XmlInclude(GetType(UtilityCustomerParty))>
<System.Xml.Serialization.XmlInclude(GetType(UtilitySupplierParty))>
<System.Xml.Serialization.XmlInclude(GetType(WarrantyParty))>
<System.Xml.Serialization.XmlInclude(GetType(WitnessParty))>
Public Class PartyType
    ''' <summary>
    ''' Backing list for PartyIdentification. The public property carries the XML mapping, and
    ''' XmlIgnore keeps the field itself out of it. The constructor fills this field and the six
    ''' list fields below.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _partyIdentification As System.Collections.ObjectModel.Collection(Of PartyIdentificationType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _partyName As System.Collections.ObjectModel.Collection(Of PartyNameType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _partyTaxScheme As System.Collections.ObjectModel.Collection(Of PartyTaxSchemeType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _partyLegalEntity As System.Collections.ObjectModel.Collection(Of PartyLegalEntityType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _person As System.Collections.ObjectModel.Collection(Of PersonType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _serviceProviderParty As System.Collections.ObjectModel.Collection(Of ServiceProviderPartyType)

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Private _powerOfAttorney As System.Collections.ObjectModel.Collection(Of PowerOfAttorneyType)

    ''' <summary>
    '''     MarkCareIndicatorType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MarkCareIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MarkCareIndicator() As MarkCareIndicatorType

    ''' <summary>
    '''     MarkAttentionIndicatorType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MarkAttentionIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MarkAttentionIndicator() As MarkAttentionIndicatorType

    ''' <summary>
    '''     WebsiteUriType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("WebsiteURI", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property WebsiteUri() As WebsiteUriType

    ''' <summary>
    '''     LogoReferenceIdType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LogoReferenceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LogoReferenceId() As LogoReferenceIdType

    ''' <summary>
    '''     EndpointIdType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EndpointID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EndpointId() As EndpointIdType

    ''' <summary>
    '''     IndustryClassificationCodeType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IndustryClassificationCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IndustryClassificationCode() As IndustryClassificationCodeType

    ''' <summary>
    '''     PartyIdentificationType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PartyIdentification")>
    Public Property PartyIdentification() As System.Collections.ObjectModel.Collection(Of PartyIdentificationType)
        Get
            ' Returns the list created in the constructor. Because the setter is private, outside
            ' code adds items to this list instead of assigning a new one.
            Return _partyIdentification
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of PartyIdentificationType))
            ' Only code inside PartyType can replace the list. Code outside the class cannot swap
            ' it for another reference or for Nothing.
            _partyIdentification = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore stops this flag from becoming an element of its own. XmlSerializer finds it
    ''' through the member-name-plus-Specified pattern and uses it to decide whether
    ''' PartyIdentification is written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PartyIdentificationSpecified() As Boolean
        Get
            ' An empty list gives False, and no PartyIdentification element is written. A list
            ' with two entries gives True and two sibling PartyIdentification elements, one per
            ' item, because XmlElement on a collection writes its items without a wrapping
            ' element.
            Return Me.PartyIdentification.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates all seven lists up front, so each collection getter returns a usable list and each
    ''' Specified check can call Count on a fresh instance without a null check.
    ''' </summary>
    Public Sub New()
        MyBase.New
        _partyIdentification = New System.Collections.ObjectModel.Collection(Of PartyIdentificationType)
        _partyName = New System.Collections.ObjectModel.Collection(Of PartyNameType)
        _partyTaxScheme = New System.Collections.ObjectModel.Collection(Of PartyTaxSchemeType)
        _partyLegalEntity = New System.Collections.ObjectModel.Collection(Of PartyLegalEntityType)
        _person = New System.Collections.ObjectModel.Collection(Of PersonType)
        _serviceProviderParty = New System.Collections.ObjectModel.Collection(Of ServiceProviderPartyType)
        _powerOfAttorney = New System.Collections.ObjectModel.Collection(Of PowerOfAttorneyType)
    End Sub

    ''' <summary>
    '''     PartyNameType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PartyName")>
    Public Property PartyName() As System.Collections.ObjectModel.Collection(Of PartyNameType)
        Get
            Return _partyName
        End Get
        Set(value As System.Collections.ObjectModel.Collection(Of PartyNameType))
            ' Unlike PartyIdentification, this setter is public, so callers may replace the
            ' constructor's list. If Nothing is assigned, reading PartyNameSpecified throws
            ' NullReferenceException because it calls Count on the stored reference.
            _partyName = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PartyNameSpecified() As Boolean
        Get
            ' Zero names suppress the PartyName element. One or more names write one PartyName
            ' element per entry, in list order.
            Return Me.PartyName.Count <> 0
        End Get
    End Property

    ''' <summary>
    '''     LanguageType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Language")>
    Public Property Language() As LanguageType

    ''' <summary>
    '''     AddressType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PostalAddress")>
    Public Property PostalAddress() As AddressType

    ''' <summary>
    '''     LocationType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PhysicalLocation")>
    Public Property PhysicalLocation() As LocationType

    ''' <summary>
    ''' Tax scheme entries of the party, written as one PartyTaxScheme element per list item. Like
    ''' PartyName, it has a public setter, so the stored list can be replaced, including with
    ''' Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PartyTaxScheme")>
    Public Property PartyTaxScheme() As System.Collections.ObjectModel.Collection(Of PartyTaxSchemeType)
        Get
            Return _partyTaxScheme
        End Get
        Set(value As System.Collections.ObjectModel.Collection(Of PartyTaxSchemeType))
            ' Replaces the constructor's list. A Nothing assigned here makes
            ' PartyTaxSchemeSpecified throw when it is read.
            _partyTaxScheme = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PartyTaxSchemeSpecified() As Boolean
        Get
            ' Returns False for an empty list, which keeps an untouched party free of
            ' PartyTaxScheme elements.
            Return Me.PartyTaxScheme.Count <> 0
        End Get
    End Property

    ''' <summary>
    '''     PartyLegalEntityType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PartyLegalEntity")>
    Public Property PartyLegalEntity() As System.Collections.ObjectModel.Collection(Of PartyLegalEntityType)
        Get
            Return _partyLegalEntity
        End Get
        Set(value As System.Collections.ObjectModel.Collection(Of PartyLegalEntityType))
            ' Public setter, as with PartyName and PartyTaxScheme. The replacement list becomes
            ' the one that PartyLegalEntitySpecified counts.
            _partyLegalEntity = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PartyLegalEntitySpecified() As Boolean
        Get
            ' A count of zero means no PartyLegalEntity element. Each entry otherwise becomes its
            ' own sibling element.
            Return Me.PartyLegalEntity.Count <> 0
        End Get
    End Property

    ''' <summary>
    '''     ContactType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Contact")>
    Public Property Contact() As ContactType

    ''' <summary>
    '''     PersonType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Person")>
    Public Property Person() As System.Collections.ObjectModel.Collection(Of PersonType)
        Get
            ' Returns the constructor's list. The setter is private, so persons are added through
            ' this getter.
            Return _person
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of PersonType))
            _person = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PersonSpecified() As Boolean
        Get
            ' Controls whether any Person elements are written. An empty list writes none.
            Return Me.Person.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Holds a nested party of the same type, so a party can carry an agent that carries its own
    ''' agent. Because of the XmlInclude list, this member may hold any listed party class. It stays
    ''' Nothing until set, and while it is Nothing no AgentParty element is written.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AgentParty")>
    Public Property AgentParty() As PartyType

    ''' <summary>
    '''     ServiceProviderPartyType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ServiceProviderParty")>
    Public Property ServiceProviderParty() As System.Collections.ObjectModel.Collection(Of ServiceProviderPartyType)
        Get
            ' Returns the constructor's list. The private setter keeps outside code from replacing
            ' it, so items are added here.
            Return _serviceProviderParty
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of ServiceProviderPartyType))
            _serviceProviderParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ServiceProviderPartySpecified() As Boolean
        Get
            ' False for an empty list, so no ServiceProviderParty element appears unless at least
            ' one entry was added.
            Return Me.ServiceProviderParty.Count <> 0
        End Get
    End Property

    ''' <summary>
    '''     PowerOfAttorneyType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PowerOfAttorney")>
    Public Property PowerOfAttorney() As System.Collections.ObjectModel.Collection(Of PowerOfAttorneyType)
        Get
            ' Returns the constructor's list, which only PartyType itself can replace.
            Return _powerOfAttorney
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of PowerOfAttorneyType))
            _powerOfAttorney = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PowerOfAttorneySpecified() As Boolean
        Get
            ' An empty list writes no PowerOfAttorney element. Each entry otherwise writes one.
            Return Me.PowerOfAttorney.Count <> 0
        End Get
    End Property

    ''' <summary>
    '''     FinancialAccountType
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FinancialAccount")>
    Public Property FinancialAccount() As FinancialAccountType
End Class

'''<remarks/>
<System.SerializableAttribute()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlTypeAttribute("PartyIdentificationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlRootAttribute("PartyIdentification", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PartyIdentificationType
    ''' <summary>
    ''' DataAnnotations validation, for example Validator.ValidateObject, reports this object
    ''' invalid when Id is Nothing, while AllowEmptyStrings lets an empty string pass that check.
    ''' XmlSerializer ignores this attribute, so validation must be run as a separate step after
    ''' deserializing or before serializing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
End Class

'''<remarks/>
<System.SerializableAttribute()>
<System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlTypeAttribute("PartyNameType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThrough()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlRootAttribute("PartyName", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PartyNameType
    ''' <summary>
    '''     NameType
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name() As NameType
End Class
