' Declares the classes that XmlSerializer maps to four UBL aggregate components: a location, a
' period, a party's tax scheme registration and a tax scheme. Each class keeps single-valued
' children as plain get/set properties over private fields, and repeatable children as
' Collection(Of T) properties that the constructor creates and that only the class itself can
' replace. For every collection, a read-only ...Specified property reports whether it has entries;
' the serializer consults it before writing, so an empty list produces no element. XmlType,
' XmlRoot and XmlElement attributes fix the element names and namespaces. The XmlInclude lists let
' base-typed members carry the listed subclasses.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel
Imports System.Text.Json.Serialization
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel

' Die Strukturierung ist etwas seltsam, aber übernehmen, um im Vergleich zu OIOUBL identisch zu bleiben

<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("LocationType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlInclude(GetType(ActivityFinalLocation))>
<XmlInclude(GetType(ActivityOriginLocation))>
<XmlInclude(GetType(AlternativeDeliveryLocation))>
<XmlInclude(GetType(AtLocation))>
<XmlInclude(GetType(DeliveryLocation))>
<XmlInclude(GetType(DespatchLocation))>
<XmlInclude(GetType(FirstArrivalPortLocation))>
<XmlInclude(GetType(FreightChargeLocation))>
<XmlInclude(GetType(FromLocation))>
<XmlInclude(GetType(InventoryLocation))>
<XmlInclude(GetType(LastExitPortLocation))>
<XmlInclude(GetType(LoadingLocation))>
<XmlInclude(GetType(LoadingPortLocation))>
<XmlInclude(GetType(Location))>
<XmlInclude(GetType(MeasurementFromLocation))>
<XmlInclude(GetType(MeasurementToLocation))>
<XmlInclude(GetType(NotificationLocation))>
<XmlInclude(GetType(OccurenceLocation))>
<XmlInclude(GetType(ParticipatingLocationsLocation))>
<XmlInclude(GetType(PhysicalLocation))>
<XmlInclude(GetType(PickupLocation))>
<XmlInclude(GetType(RealizedLocation))>
<XmlInclude(GetType(RegistryPortLocation))>
<XmlInclude(GetType(RequestedStatusLocation))>
<XmlInclude(GetType(StatusLocation))>
<XmlInclude(GetType(StorageLocation))>
<XmlInclude(GetType(SubsidiaryLocation))>
<XmlInclude(GetType(ToLocation))>
<XmlInclude(GetType(TransshipPortLocation))>
<XmlInclude(GetType(UnloadingLocation))>
<XmlInclude(GetType(UnloadingPortLocation))>
Public Class LocationType1

  ''' <summary>
  ''' Optional single element: while it is Nothing the serializer writes no ID element, because
  ''' members that are Nothing are skipped when IsNullable is not set.
  ''' </summary>
  Private _Id As IdType
  <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Id() As IdType
    Get
      Return Me._Id
    End Get
    Set
      Me._Id = Value
    End Set
  End Property

  ''' <summary>
  ''' Repeatable element: XmlElement on a collection writes each entry as its own sibling
  ''' Description element with no wrapper element, so two entries give two consecutive Description
  ''' elements in CommonBasicComponents-2.
  ''' </summary>
  <XmlIgnore()>
  Private _description As Collection(Of DescriptionType)
  <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Description() As Collection(Of DescriptionType)
    Get
      Return Me._description
    End Get
    Private Set
      Me._description = Value
    End Set
  End Property

  ''' <summary>
  ''' Being read-only, it only steers writing: with Count 0 the serializer skips Description
  ''' entirely, and when a document is read nothing is assigned to it. It calls Count directly, so
  ''' it relies on the constructor having created the collection.
  ''' </summary>
  <XmlIgnore()>
  Public ReadOnly Property DescriptionSpecified() As Boolean
    Get
      Return Me.Description.Count <> 0
    End Get
  End Property

  ''' <summary>
  ''' Creates every collection up front, so the ...Specified getters and callers can use Count and
  ''' Add without a Nothing check. Because the setters are private, the serializer also fills these
  ''' existing instances when reading instead of assigning new ones.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    Me._description = New Collection(Of DescriptionType)()
    Me._conditions = New Collection(Of ConditionsType)()
    Me._validityPeriod = New Collection(Of PeriodType)()
    ' SubsidiaryLocation holds LocationType items, not LocationType1, so nested locations follow
    ' that other class's mapping.
    Me._subsidiaryLocation = New Collection(Of LocationType)()
    Me._locationCoordinate = New Collection(Of LocationCoordinateType)()
  End Sub

  <XmlIgnore()>
  Private _conditions As Collection(Of ConditionsType)
  <XmlElement("Conditions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Conditions() As Collection(Of ConditionsType)
    Get
      Return Me._conditions
    End Get
    Private Set
      Me._conditions = Value
    End Set
  End Property

  <XmlIgnore()>
  Public ReadOnly Property ConditionsSpecified() As Boolean
    Get
      Return Conditions.Count <> 0
    End Get
  End Property

  ''' <summary>
  ''' CountrySubentity and CountrySubentityCode are independent optional elements; nothing here
  ''' requires either one or keeps the two consistent.
  ''' </summary>
  Private _CountrySubentity As CountrySubentityType
  <XmlElement("CountrySubentity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property CountrySubentity() As CountrySubentityType
    Get
      Return Me._CountrySubentity
    End Get
    Set
      Me._CountrySubentity = Value
    End Set
  End Property

  Private _CountrySubentityCode As CountrySubentityCodeType
  <XmlElement("CountrySubentityCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property CountrySubentityCode() As CountrySubentityCodeType
    Get
      Return Me._CountrySubentityCode
    End Get
    Set
      Me._CountrySubentityCode = Value
    End Set
  End Property

  Private _LocationTypeCode As LocationTypeCodeType
  <XmlElement("LocationTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property LocationTypeCode() As LocationTypeCodeType
    Get
      Return Me._LocationTypeCode
    End Get
    Set
      Me._LocationTypeCode = Value
    End Set
  End Property

  Private _InformationUri As InformationUriType
  <XmlElement("InformationURI", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property InformationUri() As InformationUriType
    Get
      Return Me._InformationUri
    End Get
    Set
      Me._InformationUri = Value
    End Set
  End Property

  Private _Name As NameType
  <XmlElement("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Name() As NameType
    Get
      Return Me._Name
    End Get
    Set
      Me._Name = Value
    End Set
  End Property

  <XmlIgnore()>
  Private _validityPeriod As Collection(Of PeriodType)
  ''' <summary>
  ''' No Namespace is given here, so the element takes the namespace of the declaring type's
  ''' XmlType, CommonAggregateComponents-2. The same holds for Address, SubsidiaryLocation and
  ''' LocationCoordinate below. Each entry becomes one ValidityPeriod element, and the entry's
  ''' actual subclass is chosen through the XmlInclude list on PeriodType.
  ''' </summary>
  <XmlElement("ValidityPeriod")>
  Public Property ValidityPeriod() As Collection(Of PeriodType)
    Get
      Return Me._validityPeriod
    End Get
    Private Set
      Me._validityPeriod = Value
    End Set
  End Property

  <XmlIgnore()>
  Public ReadOnly Property ValidityPeriodSpecified() As Boolean
    Get
      Return Me.ValidityPeriod.Count <> 0
    End Get
  End Property

  Private _Address As AddressType
  <XmlElement("Address")>
  Public Property Address() As AddressType
    Get
      Return Me._Address
    End Get
    Set
      Me._Address = Value
    End Set
  End Property

  ''' <summary>
  ''' Each entry is written as one SubsidiaryLocation element in the aggregate namespace, and its
  ''' content is whatever the LocationType mapping produces for that item.
  ''' </summary>
  <XmlIgnore()>
  Private _subsidiaryLocation As Collection(Of LocationType)
  <XmlElement("SubsidiaryLocation")>
  Public Property SubsidiaryLocation() As Collection(Of LocationType)
    Get
      Return Me._subsidiaryLocation
    End Get
    Private Set
      Me._subsidiaryLocation = Value
    End Set
  End Property

  ''' <summary>
  ''' An empty list yields False and no SubsidiaryLocation elements; three entries yield True and
  ''' three sibling elements.
  ''' </summary>
  <XmlIgnore()>
  Public ReadOnly Property SubsidiaryLocationSpecified() As Boolean
    Get
      Return Me.SubsidiaryLocation.Count <> 0
    End Get
  End Property

  <XmlIgnore()>
  Private _locationCoordinate As Collection(Of LocationCoordinateType)
  ''' <summary>
  ''' Each coordinate entry is written as its own LocationCoordinate element. The order of entries
  ''' in the collection is the order in the XML, and reading preserves document order.
  ''' </summary>
  <XmlElement("LocationCoordinate")>
  Public Property LocationCoordinate() As Collection(Of LocationCoordinateType)
    Get
      Return Me._locationCoordinate
    End Get
    Private Set
      Me._locationCoordinate = Value
    End Set
  End Property

  <XmlIgnore()>
  Public ReadOnly Property LocationCoordinateSpecified() As Boolean
    Get
      Return LocationCoordinate.Count <> 0
    End Get
  End Property

End Class  ' LocationType1

    ''' <summary>
    ''' Maps the UBL PeriodType. The XmlInclude list names the period subclasses that a
    ''' PeriodType-typed member, such as LocationType1.ValidityPeriod, may hold; for such an entry
    ''' the serializer records the actual type with xsi:type.
    ''' </summary>
    <Serializable()>
    <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
    <XmlType("PeriodType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
    <DebuggerStepThrough()>
    <DesignerCategory("code")>
    <XmlInclude(GetType(ActivityPeriod))>
    <XmlInclude(GetType(ApplicablePeriod))>
    <XmlInclude(GetType(ConstitutionPeriod))>
    <XmlInclude(GetType(ContractAcceptancePeriod))>
    <XmlInclude(GetType(ContractFormalizationPeriod))>
    <XmlInclude(GetType(DeliveryPeriod))>
    <XmlInclude(GetType(DocumentAvailabilityPeriod))>
    <XmlInclude(GetType(DurationPeriod))>
    <XmlInclude(GetType(EffectivePeriod))>
    <XmlInclude(GetType(EstimatedDeliveryPeriod))>
    <XmlInclude(GetType(EstimatedDespatchPeriod))>
    <XmlInclude(GetType(EstimatedDurationPeriod))>
    <XmlInclude(GetType(EstimatedTransitPeriod))>
    <XmlInclude(GetType(ExceptionObservationPeriod))>
    <XmlInclude(GetType(ForecastPeriod))>
    <XmlInclude(GetType(FrequencyPeriod))>
    <XmlInclude(GetType(InventoryPeriod))>
    <XmlInclude(GetType(InvitationSubmissionPeriod))>
    <XmlInclude(GetType(InvoicePeriod))>
    <XmlInclude(GetType(LineValidityPeriod))>
    <XmlInclude(GetType(MainPeriod))>
    <XmlInclude(GetType(NominationPeriod))>
    <XmlInclude(GetType(NotificationPeriod))>
    <XmlInclude(GetType(OptionValidityPeriod))>
    <XmlInclude(GetType(ParticipationRequestReceptionPeriod))>
    <XmlInclude(GetType(PaymentReversalPeriod))>
    <XmlInclude(GetType(PenaltyPeriod))>
    <XmlInclude(GetType(Period))>
    <XmlInclude(GetType(PlannedPeriod))>
    <XmlInclude(GetType(PresentationPeriod))>
    <XmlInclude(GetType(PromisedDeliveryPeriod))>
    <XmlInclude(GetType(ReminderPeriod))>
    <XmlInclude(GetType(RequestedDeliveryPeriod))>
    <XmlInclude(GetType(RequestedDespatchPeriod))>
    <XmlInclude(GetType(RequestedStatusPeriod))>
    <XmlInclude(GetType(RequestedValidityPeriod))>
    <XmlInclude(GetType(ServiceEndTimePeriod))>
    <XmlInclude(GetType(ServiceStartTimePeriod))>
    <XmlInclude(GetType(SettlementPeriod))>
    <XmlInclude(GetType(StatementPeriod))>
    <XmlInclude(GetType(StatusPeriod))>
    <XmlInclude(GetType(TenderSubmissionDeadlinePeriod))>
    <XmlInclude(GetType(TenderValidityPeriod))>
    <XmlInclude(GetType(TransitPeriod))>
    <XmlInclude(GetType(TransportServiceProviderResponseDeadlinePeriod))>
    <XmlInclude(GetType(TransportServiceProviderResponseRequiredPeriod))>
    <XmlInclude(GetType(TransportUserResponseRequiredPeriod))>
    <XmlInclude(GetType(UsabilityPeriod))>
    <XmlInclude(GetType(ValidityPeriod))>
    <XmlInclude(GetType(WarrantyValidityPeriod))>
    Public Class PeriodType

        ''' <summary>
        ''' Single-valued children, each omitted from the output while Nothing. Start and end may be
        ''' given as separate date and time elements, with DurationMeasure alongside them. The class
        ''' does not check that these agree or that the start lies before the end.
        ''' </summary>
        Private _StartDate As StartDateType
        Private _StartTime As StartTimeType
        Private _EndDate As EndDateType
        Private _EndTime As EndTimeType
        Private _DurationMeasure As DurationMeasureType
        <XmlIgnore()>
        Private _descriptionCode As Collection(Of DescriptionCodeType)
        <XmlIgnore()>
        Private _description As Collection(Of DescriptionType)

        ''' <summary>
        ''' No Order is set on any XmlElement, so the written sequence follows the order in which
        ''' the serializer reflects the properties, in practice their declaration order: StartDate,
        ''' StartTime, EndDate, EndTime, DurationMeasure, DescriptionCode, Description. Moving a
        ''' property can change the output sequence.
        ''' </summary>
        <XmlElement("StartDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
        Public Property StartDate() As StartDateType
            Get
                Return Me._StartDate
            End Get
            Set
                Me._StartDate = Value
            End Set
        End Property

        <XmlElement("StartTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
        Public Property StartTime() As StartTimeType
            Get
                Return Me._StartTime
            End Get
            Set
                Me._StartTime = Value
            End Set
        End Property

        <XmlElement("EndDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
        Public Property EndDate() As EndDateType
            Get
                Return Me._EndDate
            End Get
            Set
                Me._EndDate = Value
            End Set
        End Property

        <XmlElement("EndTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
        Public Property EndTime() As EndTimeType
            Get
                Return Me._EndTime
            End Get
            Set
                Me._EndTime = Value
            End Set
        End Property

        <XmlElement("DurationMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
        Public Property DurationMeasure() As DurationMeasureType
            Get
                Return Me._DurationMeasure
            End Get
            Set
                Me._DurationMeasure = Value
            End Set
        End Property

        ''' <summary>
        ''' Repeatable: each DescriptionCode entry becomes its own element, and the collection is
        ''' created in the constructor below rather than at its field.
        ''' </summary>
        <XmlElement("DescriptionCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
        Public Property DescriptionCode() As Collection(Of DescriptionCodeType)
            Get
                Return Me._descriptionCode
            End Get
            Private Set
                Me._descriptionCode = Value
            End Set
        End Property

        ''' <summary>
        ''' False for an empty list, which suppresses every DescriptionCode element. Because it has
        ''' no setter, reading a document never changes it, and it always reflects the current
        ''' Count.
        ''' </summary>
        <XmlIgnore()>
        Public ReadOnly Property DescriptionCodeSpecified() As Boolean
            Get
                Return DescriptionCode.Count <> 0
            End Get
        End Property

        ''' <summary>
        ''' Allocates both collections, while the five single-valued members stay Nothing until
        ''' assigned. Without this, DescriptionCodeSpecified and DescriptionSpecified would fail on
        ''' their Count call.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me._descriptionCode = New Collection(Of DescriptionCodeType)()
            Me._description = New Collection(Of DescriptionType)()
        End Sub

        <XmlElement("Description", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
        Public Property Description() As Collection(Of DescriptionType)
            Get
                Return Me._description
            End Get
            Private Set
                Me._description = Value
            End Set
        End Property

        <XmlIgnore()>
        Public ReadOnly Property DescriptionSpecified() As Boolean
            Get
                Return Description.Count <> 0
            End Get
        End Property

    End Class ' PeriodType


#Region "Nicht überladene Klassen"

  ''' <summary>
  ''' Unlike the two classes above, this one carries XmlRoot, so it can also be serialized on its
  ''' own as a top-level PartyTaxScheme element in CommonAggregateComponents-2.
  ''' </summary>
  <Serializable()>
  <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
  <XmlType("PartyTaxSchemeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
  <DebuggerStepThrough()>
  <DesignerCategory("code")>
  <XmlRoot("PartyTaxScheme", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
  Public Class PartyTaxSchemeType

    Private _RegistrationName As RegistrationNameType

    ''' <summary>
    ''' The name of the tax registration for this party.
    '''</summary>
    <XmlElement("RegistrationName",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RegistrationName() As RegistrationNameType
      Get
        Return Me._RegistrationName
      End Get
      Set
        Me._RegistrationName = Value
      End Set
    End Property

    Private _CompanyId As CompanyIdType

    ''' <summary>
    ''' The Company identifier (e.g. VAT code) of this party (e.g. DK GB DE SE GNL?).
    '''</summary>
    <XmlElement("CompanyID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CompanyId() As CompanyIdType
      Get
        Return Me._CompanyId
      End Get
      Set
        Me._CompanyId = Value
      End Set
    End Property

    Private _TaxLevelCode As TaxLevelCodeType

    <XmlElement("TaxLevelCode",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TaxLevelCode() As TaxLevelCodeType
      Get
        Return Me._TaxLevelCode
      End Get
      Set
        Me._TaxLevelCode = Value
      End Set
    End Property

    Private _ExemptionReasonCode As ExemptionReasonCodeType

    <XmlElement("ExemptionReasonCode",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ExemptionReasonCode() As ExemptionReasonCodeType
      Get
        Return Me._ExemptionReasonCode
      End Get
      Set
        Me._ExemptionReasonCode = Value
      End Set
    End Property

    ''' <summary>
    ''' ExemptionReason is repeatable, with each entry written as its own ExemptionReason element in
    ''' CommonBasicComponents-2, while ExemptionReasonCode above holds a single value.
    ''' </summary>
    <XmlIgnore()>
    Private _exemptionReason As Collection(Of ExemptionReasonType)

    <XmlElement("ExemptionReason",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ExemptionReason() As Collection(Of ExemptionReasonType)
      Get
        Return Me._exemptionReason
      End Get
      Private Set
        Me._exemptionReason = Value
      End Set
    End Property

    ''' <summary>
    ''' When no reasons have been added, Count is 0 and no ExemptionReason element is written.
    ''' Adding one reason makes exactly one appear.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property ExemptionReasonSpecified() As Boolean
      Get
        Return Me.ExemptionReason.Count <> 0
      End Get
    End Property

    ''' <summary>
    ''' Only the ExemptionReason collection needs creating here; every other member is a single
    ''' reference that stays Nothing until assigned.
    ''' </summary>
    Public Sub New()
      MyBase.New()
      Me._exemptionReason = New Collection(Of ExemptionReasonType)()
    End Sub

    ''' <summary>
    ''' Like TaxScheme below, this XmlElement has no Namespace, so RegistrationAddress is written in
    ''' the class's CommonAggregateComponents-2 namespace rather than in CommonBasicComponents-2.
    ''' </summary>
    Private _RegistrationAddress As AddressType

    <XmlElement("RegistrationAddress")>
    Public Property RegistrationAddress() As AddressType
      Get
        Return Me._RegistrationAddress
      End Get
      Set
        Me._RegistrationAddress = Value
      End Set
    End Property

    Private _TaxScheme As TaxSchemeType

    ''' <summary>
    ''' Required is a DataAnnotations rule that is checked only when a validator, such as
    ''' Validator.TryValidateObject, runs over the object; it then fails while TaxScheme is Nothing.
    ''' AllowEmptyStrings affects only string values, so for this object-typed property only the
    ''' Nothing check applies. The serializer ignores the attribute and simply omits the element
    ''' when TaxScheme is Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True),
    XmlElement("TaxScheme")>
    Public Property TaxScheme() As TaxSchemeType
      Get
        Return Me._TaxScheme
      End Get
      Set
        Me._TaxScheme = Value
      End Set
    End Property

  End Class ' PartyTaxSchemeType

  ''' <summary>
  ''' Also carries XmlRoot, so a TaxSchemeType can be written standalone as a TaxScheme element.
  ''' PartyTaxSchemeType.TaxScheme embeds it as a child element instead.
  ''' </summary>
  <Serializable()>
  <GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
  <XmlType("TaxSchemeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
  <DebuggerStepThrough()>
  <DesignerCategory("code")>
  <XmlRoot("TaxScheme", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
  Public Class TaxSchemeType

    ''' <summary>
    ''' Written as the ID element in CommonBasicComponents-2; while it is Nothing, no ID appears.
    ''' </summary>
    Private _Id As IdType

    ''' <summary>
    ''' This means the Tax Scheme id (e.g. VAT, EPP).
    '''</summary>
    <XmlElement("ID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
      Get
        Return Me._Id
      End Get
      Set
        Me._Id = Value
      End Set
    End Property

    Private _Name As NameType

    ''' <summary>
    ''' The name of this taxation scheme (e.g. VAT).
    '''</summary>
    <XmlElement("Name",
     Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Name() As NameType
      Get
        Return Me._Name
      End Get
      Set
        Me._Name = Value
      End Set
    End Property

    ''' <summary>
    ''' TaxTypeCode is a separate element from Id and Name, and nothing here requires any of the
    ''' three or keeps them consistent.
    ''' </summary>
    Private _TaxTypeCode As TaxTypeCodeType

    ''' <summary>
    ''' The type of tax applied: VAT, Sales-Tax, Consumer-Tax...
    '''</summary>
    <XmlElement("TaxTypeCode",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TaxTypeCode() As TaxTypeCodeType
      Get
        Return Me._TaxTypeCode
      End Get
      Set
        Me._TaxTypeCode = Value
      End Set
    End Property

    Private _CurrencyCode As CurrencyCodeType

    ''' <summary>
    ''' The currency to which this tax applies (as defined by UN/ECE 4217).
    '''</summary>
    <XmlElement("CurrencyCode",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CurrencyCode() As CurrencyCodeType
      Get
        Return Me._CurrencyCode
      End Get
      Set
        Me._CurrencyCode = Value
      End Set
    End Property

    ''' <summary>
    ''' JurisdictionRegionAddress repeats with one AddressType element per entry, in
    ''' CommonAggregateComponents-2 because no Namespace is given. For example, three addresses give
    ''' three sibling elements in list order.
    ''' </summary>
    <XmlIgnore()>
    Private _jurisdictionRegionAddress As Collection(Of AddressType)

    <XmlElement("JurisdictionRegionAddress")>
    Public Property JurisdictionRegionAddress() As Collection(Of AddressType)
      Get
        Return Me._jurisdictionRegionAddress
      End Get
      Private Set
        Me._jurisdictionRegionAddress = Value
      End Set
    End Property

    ''' <summary>
    ''' True as soon as one address has been added, which is when the serializer writes the
    ''' JurisdictionRegionAddress elements.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property JurisdictionRegionAddressSpecified() As Boolean
      Get
        Return Me.JurisdictionRegionAddress.Count <> 0
      End Get
    End Property

    ''' <summary>
    ''' Creates the only collection, so JurisdictionRegionAddressSpecified can read Count on a fresh
    ''' instance. Id, Name, TaxTypeCode and CurrencyCode start as Nothing and are omitted until set.
    ''' </summary>
    Public Sub New()
      MyBase.New()
      Me._jurisdictionRegionAddress = New Collection(Of AddressType)()
    End Sub

  End Class ' TaxSchemeType

#End Region
