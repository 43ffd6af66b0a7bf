' Maps an InvoiceType object tree onto UBL 2.1 invoice XML through XmlSerializer attributes.
' InvoiceType is the root, and its properties hold aggregate classes such as MonetaryTotalType,
' TaxCategoryType and AddressType. Their properties in turn hold leaf classes derived from
' CodeType, TextType1, IdentifierType, AmountType and similar bases. Element names and namespaces
' come from the XmlElement attribute on each property, not from class names, so renaming a leaf
' class leaves the written element unchanged. Properties left as Nothing, and empty collections,
' produce no element, and Collection(Of T) from the imported namespace carries the repeatable
' elements.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

' Types of the UBL 2.1 invoice model that the generated files name but that no file of this part
' holds: the CCTS code and text types, the basic components (each derived from the data type whose
' XmlInclude list names it) and the aggregate components with the members that the code uses.

Public Class AdditionalDocumentResponse : Inherits DocumentResponseType : End Class
''' <summary>
''' One-line classes like this declare no member of their own: they inherit every serialized member
''' of their base, and only the distinct .NET type carries the component's name. Without an XmlType
''' attribute, XmlSerializer names the type after the class, in the serializer's default namespace.
''' A new class added here must not reuse an XML type name already taken in that namespace, or the
''' serializer refuses to build.
''' </summary>
Public Class AdditionalTemperature : Inherits TemperatureType : End Class
Public Class AdditionalTransportationService : Inherits TransportationServiceType : End Class
''' <summary>
''' The XmlType attribute pins the XML type name and the aggregate namespace, which the serializer
''' uses only where it must name the type, for instance in an xsi:type attribute or a schema export.
''' The element name written for an address comes from the XmlElement on whatever property holds it.
''' </summary>
<XmlType("AddressType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class AddressType
    ''' <summary>
    ''' XmlSerializer writes elements that have no Order setting in the order it reflects the
    ''' properties, in practice their declaration order. The UBL address sequence puts StreetName
    ''' before CityName, PostalZone and Country, so a new member belongs at its schema position, not
    ''' at the end.
    ''' </summary>
    <XmlElement("StreetName", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property StreetName As StreetNameType
    <XmlElement("CityName", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property CityName As CityNameType
    ''' <summary>
    ''' PostalZone follows CityName because the schema sequence fixes the order, not the way an
    ''' address is usually printed.
    ''' </summary>
    <XmlElement("PostalZone", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property PostalZone As PostalZoneType
    ''' <summary>
    ''' Leaf values sit in the basic-components namespace and nested structures in the aggregate
    ''' namespace. Country is a structure, so its element takes the aggregate namespace. Copying a
    ''' line without switching the namespace writes an element that fails schema validation.
    ''' </summary>
    <XmlElement("Country", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property Country As CountryType
End Class

''' <summary>
''' One allowance or charge. InvoiceType.AllowanceCharge holds any number of them, and each instance
''' is written as its own AllowanceCharge element.
''' </summary>
<XmlType("AllowanceChargeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class AllowanceChargeType
    ''' <summary>
    ''' In UBL this indicator tells the kind: true marks a charge and false an allowance, and the
    ''' amounts below are read in that light.
    ''' </summary>
    <XmlElement("ChargeIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property ChargeIndicator As ChargeIndicatorType
    ''' <summary>
    ''' A collection property with XmlElement is written flat: two reasons give two sibling
    ''' AllowanceChargeReason elements directly inside AllowanceCharge, with no wrapper element
    ''' around them. A collection that is Nothing, or empty, writes no reason element at all.
    ''' </summary>
    <XmlElement("AllowanceChargeReason", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property AllowanceChargeReason As Collection(Of AllowanceChargeReasonType)
    ''' <summary>
    ''' MultiplierFactorNumeric, Amount and BaseAmount are separate leaves, and nothing here derives
    ''' Amount from the other two, so the caller sets each one it wants written.
    ''' </summary>
    <XmlElement("MultiplierFactorNumeric", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property MultiplierFactorNumeric As MultiplierFactorNumericType
    <XmlElement("Amount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Amount As AmountType
    <XmlElement("BaseAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property BaseAmount As BaseAmountType
    ''' <summary>
    ''' TaxCategory is also a collection, so a charge taxed under two categories writes two
    ''' TaxCategory elements, each a full TaxCategoryType with its own TaxScheme.
    ''' </summary>
    <XmlElement("TaxCategory", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property TaxCategory As Collection(Of TaxCategoryType)
End Class

''' <summary>
''' Classes named without the Type suffix, such as Attachment or Branch, derive from the matching
''' aggregate type and inherit its members unchanged. As with the other one-line classes, their XML
''' type name is the class name itself, so it must not clash with a name already used in the same
''' namespace.
''' </summary>
Public Class Attachment : Inherits AttachmentType : End Class
Public Class BlanketOrderDocumentReference : Inherits DocumentReferenceType : End Class
Public Class Branch : Inherits BranchType : End Class
Public Class Capability : Inherits CapabilityType : End Class
''' <summary>
''' A class with an empty body serializes as an empty element wherever a property holds an instance.
''' Its implicit public parameterless constructor is what XmlSerializer needs to create it when
''' reading.
''' </summary>
Public Class CardAccountType : End Class
Public Class ClassificationSchemeType : End Class
''' <summary>
''' Base of the code values: the element text comes from Value and each list attribute comes from
''' its own property. The XmlType places this type in the CCTS namespace, but the element namespace
''' is still set by the XmlElement of the property holding the value. Derived code classes inherit
''' the text and all nine attributes.
''' </summary>
<XmlType("CodeType", Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>
Public Class CodeType
    ''' <summary>
    ''' XmlText makes Value the element's content. When Value is Nothing but the object itself is
    ''' set, the element is still written, only without text.
    ''' </summary>
    <XmlText()> Public Property Value As String
    ''' <summary>
    ''' A string attribute left as Nothing is not written, while an empty string writes an empty
    ''' attribute. For example, an InvoiceTypeCodeType with Value "X" and only ListId "L" set gives
    ''' an element whose text is X, with a single listID="L" attribute.
    ''' </summary>
    <XmlAttribute("listID")> Public Property ListId As String
    <XmlAttribute("listAgencyID")> Public Property ListAgencyId As String
    <XmlAttribute("listAgencyName")> Public Property ListAgencyName As String
    <XmlAttribute("listName")> Public Property ListName As String
    <XmlAttribute("listVersionID")> Public Property ListVersionId As String
    <XmlAttribute("name")> Public Property Name As String
    <XmlAttribute("languageID")> Public Property LanguageId As String
    <XmlAttribute("listURI")> Public Property ListUri As String
    <XmlAttribute("listSchemeURI")> Public Property ListSchemeUri As String
End Class

''' <summary>
''' CommunicationType has neither a base nor members, so assigning an instance can only ever write
''' an empty element.
''' </summary>
Public Class CommunicationType : End Class
Public Class CompletionIndicatorType : Inherits IndicatorType1 : End Class
Public Class ConditionCodeType : Inherits CodeType : End Class
Public Class ConditionType : Inherits TextType1 : End Class
Public Class ConditionsDescriptionType : Inherits TextType1 : End Class
Public Class ConditionsType : Inherits TextType1 : End Class
Public Class ConsigneeAssignedIdType : Inherits IdentifierType : End Class
''' <summary>
''' Quantity classes such as this one derive from QuantityType1. Sibling derivatives do not convert
''' into one another, so putting one quantity class where another is declared fails to compile.
''' </summary>
Public Class ConsignmentQuantityType : Inherits QuantityType1 : End Class
Public Class ConsignmentType : End Class
Public Class ConsignorAssignedIdType : Inherits IdentifierType : End Class
Public Class ConsolidatableIndicatorType : Inherits IndicatorType1 : End Class
Public Class ConsumerIncentiveTacticTypeCodeType : Inherits CodeType : End Class
Public Class ConsumerUnitQuantityType : Inherits QuantityType1 : End Class
Public Class ConsumersEnergyLevelCodeType : Inherits CodeType : End Class
Public Class ConsumersEnergyLevelType : Inherits TextType1 : End Class
Public Class ConsumptionCorrectionType : End Class
Public Class ConsumptionEnergyQuantityType : Inherits QuantityType1 : End Class
Public Class ConsumptionIdType : Inherits IdentifierType : End Class
Public Class ConsumptionLevelCodeType : Inherits CodeType : End Class
Public Class ConsumptionLevelType : Inherits TextType1 : End Class
Public Class ConsumptionPointType : End Class
Public Class ConsumptionReportIdType : Inherits IdentifierType : End Class
Public Class ConsumptionTypeCodeType : Inherits CodeType : End Class
Public Class ConsumptionTypeType : Inherits TextType1 : End Class
Public Class ConsumptionWaterQuantityType : Inherits QuantityType1 : End Class
''' <summary>
''' Contact details of a party, with Name, Telephone and ElectronicMail as basic leaves in schema
''' sequence. A Telefax member, if added, goes between Telephone and ElectronicMail to keep that
''' sequence.
''' </summary>
<XmlType("ContactType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ContactType
    <XmlElement("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Name As NameType
    <XmlElement("Telephone", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Telephone As TelephoneType
    <XmlElement("ElectronicMail", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property ElectronicMail As ElectronicMailType
End Class

''' <summary>
''' Indicator derivatives such as this one take their content and attributes from IndicatorType1.
''' The element they become is named by whichever property holds them.
''' </summary>
Public Class ContainerizedIndicatorType : Inherits IndicatorType1 : End Class
Public Class ContentType : Inherits TextType1 : End Class
Public Class ContentUnitQuantityType : Inherits QuantityType1 : End Class
Public Class ContractFolderIdType : Inherits IdentifierType : End Class
Public Class ContractNameType : Inherits TextType1 : End Class
Public Class ContractSubdivisionType : Inherits TextType1 : End Class
Public Class ContractTypeCodeType : Inherits CodeType : End Class
Public Class ContractTypeType : Inherits TextType1 : End Class
Public Class ContractedCarrierAssignedIdType : Inherits IdentifierType : End Class
Public Class ContractingSystemCodeType : Inherits CodeType : End Class
Public Class CopyIndicatorType : Inherits IndicatorType1 : End Class
''' <summary>
''' Amount classes are siblings too: a LineExtensionAmountType cannot stand where a
''' PayableAmountType is declared. Moving a value between totals therefore means creating an
''' instance of the target class.
''' </summary>
Public Class CorporateStockAmountType : Inherits AmountType : End Class
Public Class CorrectionAmountType : Inherits AmountType : End Class
Public Class CorrectionTypeType : Inherits TextType1 : End Class
Public Class CorrectionUnitAmountType : Inherits AmountType : End Class
Public Class CountrySubentityCodeType : Inherits CodeType : End Class
Public Class CountrySubentityType : Inherits TextType1 : End Class
Public Class CreditLineAmountType : Inherits AmountType : End Class
Public Class CreditedQuantityType : Inherits QuantityType1 : End Class
Public Class DeliveryTermsType : End Class
''' <summary>
''' Only ActualDeliveryDate is declared, so a delivery written from this class carries that single
''' date element. InvoiceType.Delivery lets one invoice hold several deliveries.
''' </summary>
<XmlType("DeliveryType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class DeliveryType
    <XmlElement("ActualDeliveryDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property ActualDeliveryDate As ActualDeliveryDateType
End Class

Public Class DeliveryUnitType : End Class
Public Class DespatchAdviceDocumentReference : Inherits DocumentReferenceType : End Class
Public Class DespatchType : End Class
Public Class Dimension : Inherits DimensionType : End Class
Public Class DischargeTransportEvent : Inherits TransportEventType : End Class
Public Class DocumentAvailabilityPeriod : Inherits PeriodType : End Class
Public Class DocumentProviderParty : Inherits PartyType : End Class
Public Class DocumentReference : Inherits DocumentReferenceType : End Class
Public Class DocumentResponse : Inherits DocumentResponseType : End Class
Public Class DropoffTransportEvent : Inherits TransportEventType : End Class
''' <summary>
''' Date classes such as this one derive from DateType and add nothing. InvoiceType.DueDate holds a
''' DueDateType, and the element name DueDate comes from that property.
''' </summary>
Public Class DueDateType : Inherits DateType : End Class
Public Class DurationMeasureType : Inherits MeasureType : End Class
Public Class DurationPeriod : Inherits PeriodType : End Class
Public Class DutyType : Inherits TextType1 : End Class
Public Class EarliestPickupDateType : Inherits DateType : End Class
Public Class EarliestPickupTimeType : Inherits TimeType : End Class
Public Class EconomicOperatorRegistryUriType : Inherits IdentifierType : End Class
Public Class EffectiveDateType : Inherits DateType : End Class
Public Class EffectivePeriod : Inherits PeriodType : End Class
Public Class EffectiveTimeType : Inherits TimeType : End Class
Public Class ElectronicDeviceDescriptionType : Inherits TextType1 : End Class
Public Class ElectronicMailType : Inherits TextType1 : End Class
Public Class EmbassyEndorsement : Inherits EndorsementType : End Class
Public Class EmbeddedDocumentBinaryObjectType : Inherits BinaryObjectType : End Class
Public Class EmergencyProceduresCodeType : Inherits CodeType : End Class
Public Class EmergencyTemperature : Inherits TemperatureType : End Class
Public Class EmployeeQuantityType : Inherits QuantityType1 : End Class
Public Class EmploymentLegislationDocumentReference : Inherits DocumentReferenceType : End Class
Public Class EndDateType : Inherits DateType : End Class
Public Class EndTimeType : Inherits TimeType : End Class
Public Class Endorsement : Inherits EndorsementType : End Class
Public Class EndpointIdType : Inherits IdentifierType : End Class
Public Class EnvironmentalEmissionTypeCodeType : Inherits CodeType : End Class
Public Class EnvironmentalLegislationDocumentReference : Inherits DocumentReferenceType : End Class
Public Class EstimatedAmountType : Inherits AmountType : End Class
Public Class EstimatedArrivalTransportEvent : Inherits TransportEventType : End Class
Public Class EstimatedConsumedQuantityType : Inherits QuantityType1 : End Class
Public Class EstimatedDeliveryDateType : Inherits DateType : End Class
Public Class EstimatedDeliveryPeriod : Inherits PeriodType : End Class
Public Class EstimatedDeliveryTimeType : Inherits TimeType : End Class
Public Class EstimatedDepartureTransportEvent : Inherits TransportEventType : End Class
Public Class EstimatedDespatchDateType : Inherits DateType : End Class
Public Class EstimatedDespatchPeriod : Inherits PeriodType : End Class
Public Class EstimatedDespatchTimeType : Inherits TimeType : End Class
Public Class EstimatedDurationPeriod : Inherits PeriodType : End Class
Public Class EstimatedOverallContractAmountType : Inherits AmountType : End Class
Public Class EstimatedOverallContractQuantityType : Inherits QuantityType1 : End Class
Public Class EstimatedTransitPeriod : Inherits PeriodType : End Class
Public Class EvaluationCriterion : Inherits EvaluationCriterionType : End Class
Public Class EvaluationCriterionTypeCodeType : Inherits CodeType : End Class
Public Class EvidenceDocumentReference : Inherits DocumentReferenceType : End Class
Public Class EvidenceIssuingParty : Inherits PartyType : End Class
Public Class EvidenceTypeCodeType : Inherits CodeType : End Class
Public Class ExaminationTransportEvent : Inherits TransportEventType : End Class
Public Class ExceptionObservationPeriod : Inherits PeriodType : End Class
Public Class ExceptionResolutionCodeType : Inherits CodeType : End Class
Public Class ExceptionStatusCodeType : Inherits CodeType : End Class
Public Class ExchangeMarketIdType : Inherits IdentifierType : End Class
Public Class ExchangeRateType : End Class
Public Class ExclusionReasonType : Inherits TextType1 : End Class
Public Class ExecutionRequirementCodeType : Inherits CodeType : End Class
Public Class ExemptionReasonCodeType : Inherits CodeType : End Class
Public Class ExemptionReasonType : Inherits TextType1 : End Class
Public Class ExpectedOperatorQuantityType : Inherits QuantityType1 : End Class
Public Class ExpectedQuantityType : Inherits QuantityType1 : End Class
Public Class ExpenseCodeType : Inherits CodeType : End Class
Public Class ExpiryDateType : Inherits DateType : End Class
Public Class ExpiryTimeType : Inherits TimeType : End Class
Public Class ExportCountry : Inherits CountryType : End Class
Public Class ExportationTransportEvent : Inherits TransportEventType : End Class
Public Class ExporterParty : Inherits PartyType : End Class
Public Class ExpressionCodeType : Inherits CodeType : End Class
Public Class ExpressionType : Inherits TextType1 : End Class
Public Class ExtendedIdType : Inherits IdentifierType : End Class
Public Class ExtensionType : Inherits TextType1 : End Class
Public Class ExternalReferenceType : End Class
Public Class FaceValueAmountType : Inherits AmountType : End Class
Public Class FamilyNameType : Inherits NameType : End Class
Public Class FeatureTacticTypeCodeType : Inherits CodeType : End Class
Public Class FeeAmountType : Inherits AmountType : End Class
Public Class FeeDescriptionType : Inherits TextType1 : End Class
Public Class FileNameType : Inherits NameType : End Class
Public Class FinalDeliveryParty : Inherits PartyType : End Class
Public Class FinalDeliveryTransportationService : Inherits TransportationServiceType : End Class
Public Class FinalDestinationCountry : Inherits CountryType : End Class
Public Class FinalFinancialGuarantee : Inherits FinancialGuaranteeType : End Class
''' <summary>
''' Account for a payment: Id and Name are basic leaves and FinancialInstitutionBranch is a nested
''' aggregate, declared in schema order.
''' </summary>
<XmlType("FinancialAccountType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class FinancialAccountType
    <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Id As IdType
    <XmlElement("Name", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Name As NameType
    ''' <summary>
    ''' The property is typed BranchType. An instance of a derived class, such as the
    ''' FinancialInstitutionBranch class below, is accepted by XmlSerializer only when that derived
    ''' type is made known to it, for instance through XmlInclude. It is then written with an
    ''' xsi:type attribute naming the derived type.
    ''' </summary>
    <XmlElement("FinancialInstitutionBranch", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property FinancialInstitutionBranch As BranchType
End Class

Public Class FinancialCapability : Inherits CapabilityType : End Class
Public Class FinancialEvaluationCriterion : Inherits EvaluationCriterionType : End Class
Public Class FinancialGuarantee : Inherits FinancialGuaranteeType : End Class
''' <summary>
''' This class shares its name with the property on FinancialAccountType, but the name match alone
''' does not make the serializer expect it there.
''' </summary>
Public Class FinancialInstitutionBranch : Inherits BranchType : End Class
Public Class FinancingInstrumentCodeType : Inherits CodeType : End Class
Public Class FinancingParty : Inherits PartyType : End Class
Public Class FirstArrivalPortLocation : Inherits LocationType1 : End Class
Public Class FirstNameType : Inherits NameType : End Class
Public Class FirstShipmentAvailibilityDateType : Inherits DateType : End Class
Public Class FiscalLegislationDocumentReference : Inherits DocumentReferenceType : End Class
Public Class FlashpointTemperature : Inherits TemperatureType : End Class
Public Class FloorSpaceMeasurementDimension : Inherits DimensionType : End Class
Public Class FloorType : Inherits TextType1 : End Class
Public Class FollowupContractIndicatorType : Inherits IndicatorType1 : End Class
Public Class ForecastExceptionType : End Class
Public Class ForecastPeriod : Inherits PeriodType : End Class
Public Class ForecastPurposeCodeType : Inherits CodeType : End Class
Public Class ForecastTypeCodeType : Inherits CodeType : End Class
Public Class ForwarderServiceInstructionsType : Inherits TextType1 : End Class
Public Class FreeOfChargeIndicatorType : Inherits IndicatorType1 : End Class
Public Class FreeOnBoardValueAmountType : Inherits AmountType : End Class
Public Class FreightForwarderAssignedIdType : Inherits IdentifierType : End Class
Public Class FreightRateClassCodeType : Inherits CodeType : End Class
Public Class FrequencyType : Inherits TextType1 : End Class
Public Class FrozenDocumentIndicatorType : Inherits IndicatorType1 : End Class
Public Class FrozenPeriodDaysNumericType : Inherits NumericType : End Class
Public Class FullnessIndicationCodeType : Inherits CodeType : End Class
Public Class FullyPaidSharesIndicatorType : Inherits IndicatorType1 : End Class
Public Class FundingProgramCodeType : Inherits CodeType : End Class
Public Class FundingProgramType : Inherits TextType1 : End Class
Public Class GasPressureQuantityType : Inherits QuantityType1 : End Class
Public Class GeneralCargoIndicatorType : Inherits IndicatorType1 : End Class
Public Class GovernmentAgreementConstraintIndicatorType : Inherits IndicatorType1 : End Class
Public Class GrossTonnageMeasureType : Inherits MeasureType : End Class
Public Class GrossVolumeMeasureType : Inherits MeasureType : End Class
Public Class GrossWeightMeasureType : Inherits MeasureType : End Class
Public Class GuaranteeTypeCodeType : Inherits CodeType : End Class
Public Class GuaranteedDespatchDateType : Inherits DateType : End Class
Public Class GuaranteedDespatchTimeType : Inherits TimeType : End Class
Public Class HandlingCodeType : Inherits CodeType : End Class
Public Class HandlingInstructionsType : Inherits TextType1 : End Class
Public Class HashAlgorithmMethodType : Inherits TextType1 : End Class
Public Class HaulageInstructionsType : Inherits TextType1 : End Class
Public Class HazardClassIdType : Inherits IdentifierType : End Class
Public Class HazardousCategoryCodeType : Inherits CodeType : End Class
Public Class HazardousRegulationCodeType : Inherits CodeType : End Class
Public Class HazardousRiskIndicatorType : Inherits IndicatorType1 : End Class
Public Class HeatingTypeCodeType : Inherits CodeType : End Class
Public Class HeatingTypeType : Inherits TextType1 : End Class
Public Class HigherTenderAmountType : Inherits AmountType : End Class
Public Class HolderNameType : Inherits NameType : End Class
Public Class HumanFoodApprovedIndicatorType : Inherits IndicatorType1 : End Class
Public Class HumanFoodIndicatorType : Inherits IndicatorType1 : End Class
Public Class HumidityPercentType : Inherits NumericType : End Class
''' <summary>
''' IdType is the leaf behind every ID element declared in this file: FinancialAccountType,
''' OrderReferenceType, TaxCategoryType and InvoiceType each type their Id property with it.
''' </summary>
Public Class IdType : Inherits IdentifierType : End Class
Public Class IdentificationCodeType : Inherits CodeType : End Class
Public Class IdentificationIdType : Inherits IdentifierType : End Class
Public Class ImmobilizationCertificateIdType : Inherits IdentifierType : End Class
Public Class ImportanceCodeType : Inherits CodeType : End Class
Public Class IndicationIndicatorType : Inherits IndicatorType1 : End Class
Public Class IndustryClassificationCodeType : Inherits CodeType : End Class
Public Class InformationType : Inherits TextType1 : End Class
Public Class InformationUriType : Inherits IdentifierType : End Class
Public Class InhalationToxicityZoneCodeType : Inherits CodeType : End Class
Public Class InhouseMailType : Inherits TextType1 : End Class
Public Class InspectionMethodCodeType : Inherits CodeType : End Class
Public Class InstallmentDueDateType : Inherits DateType : End Class
Public Class InstructionIdType : Inherits IdentifierType : End Class
Public Class InstructionNoteType : Inherits TextType1 : End Class
Public Class InstructionsType : Inherits TextType1 : End Class
Public Class InsurancePremiumAmountType : Inherits AmountType : End Class
Public Class InsuranceValueAmountType : Inherits AmountType : End Class
Public Class InventoryValueAmountType : Inherits AmountType : End Class
Public Class InvoicedQuantityType : Inherits QuantityType1 : End Class
Public Class InvoicingPartyReferenceType : Inherits TextType1 : End Class
Public Class IssueDateType : Inherits DateType : End Class
Public Class IssueNumberIdType : Inherits IdentifierType : End Class
Public Class IssueTimeType : Inherits TimeType : End Class
Public Class IssuerIdType : Inherits IdentifierType : End Class
Public Class ItemClassificationCodeType : Inherits CodeType : End Class
Public Class ItemInstanceType : End Class
Public Class ItemUpdateRequestIndicatorType : Inherits IndicatorType1 : End Class
Public Class JobTitleType : Inherits TextType1 : End Class
Public Class JourneyIdType : Inherits IdentifierType : End Class
Public Class JustificationDescriptionType : Inherits TextType1 : End Class
Public Class JustificationType : Inherits TextType1 : End Class
Public Class KeywordType : Inherits TextType1 : End Class
Public Class LanguageIdType : Inherits IdentifierType : End Class
Public Class LanguageType : End Class
Public Class LastRevisionDateType : Inherits DateType : End Class
Public Class LastRevisionTimeType : Inherits TimeType : End Class
Public Class LatestDeliveryDateType : Inherits DateType : End Class
Public Class LatestDeliveryTimeType : Inherits TimeType : End Class
Public Class LatestMeterQuantityType : Inherits QuantityType1 : End Class
Public Class LatestMeterReadingDateType : Inherits DateType : End Class
Public Class LatestMeterReadingMethodType : Inherits TextType1 : End Class
Public Class LatestPickupDateType : Inherits DateType : End Class
Public Class LatestPickupTimeType : Inherits TimeType : End Class
Public Class LatestProposalAcceptanceDateType : Inherits DateType : End Class
Public Class LatestSecurityClearanceDateType : Inherits DateType : End Class
Public Class LatitudeDegreesMeasureType : Inherits MeasureType : End Class
Public Class LatitudeMinutesMeasureType : Inherits MeasureType : End Class
Public Class LeadTimeMeasureType : Inherits MeasureType : End Class
Public Class LegalReferenceType : Inherits TextType1 : End Class
Public Class LegalStatusIndicatorType : Inherits IndicatorType1 : End Class
Public Class LiabilityAmountType : Inherits AmountType : End Class
Public Class LicensePlateIdType : Inherits IdentifierType : End Class
Public Class LifeCycleStatusCodeType : Inherits CodeType : End Class
Public Class LimitationDescriptionType : Inherits TextType1 : End Class
Public Class LineCountNumericType : Inherits NumericType : End Class
''' <summary>
''' MonetaryTotalType.LineExtensionAmount holds this class. Like the other amount classes it adds
''' nothing, so whatever AmountType writes is what appears in the XML.
''' </summary>
Public Class LineExtensionAmountType : Inherits AmountType : End Class
Public Class LineIdType : Inherits IdentifierType : End Class
Public Class LineNumberNumericType : Inherits NumericType : End Class
Public Class LineStatusCodeType : Inherits CodeType : End Class
Public Class LineType : Inherits TextType1 : End Class
Public Class ListValueType : Inherits TextType1 : End Class
Public Class LivestockIndicatorType : Inherits IndicatorType1 : End Class
Public Class LoadingLengthMeasureType : Inherits MeasureType : End Class
Public Class LoadingSequenceIdType : Inherits IdentifierType : End Class
Public Class LocaleCodeType : Inherits CodeType : End Class
Public Class LocationCoordinateType : End Class
Public Class LocationIdType : Inherits IdentifierType : End Class
Public Class LocationType : Inherits TextType1 : End Class
Public Class LocationTypeCodeType : Inherits CodeType : End Class
Public Class LoginType : Inherits TextType1 : End Class
Public Class LogoReferenceIdType : Inherits IdentifierType : End Class
Public Class LongitudeDegreesMeasureType : Inherits MeasureType : End Class
Public Class LongitudeMinutesMeasureType : Inherits MeasureType : End Class
Public Class LossRiskType : Inherits TextType1 : End Class
Public Class LotNumberIdType : Inherits IdentifierType : End Class
Public Class LowTendersDescriptionType : Inherits TextType1 : End Class
Public Class LowerOrangeHazardPlacardIdType : Inherits IdentifierType : End Class
Public Class LowerTenderAmountType : Inherits AmountType : End Class
Public Class MandateTypeCodeType : Inherits CodeType : End Class
Public Class ManufactureDateType : Inherits DateType : End Class
Public Class ManufactureTimeType : Inherits TimeType : End Class
Public Class MarkAttentionIndicatorType : Inherits IndicatorType1 : End Class
Public Class MeterType : End Class
''' <summary>
''' Invoice totals, held by InvoiceType.LegalMonetaryTotal. No amount here is computed from another,
''' so the caller sets each total. For example, a TaxExclusiveAmount of 100 plus tax of 19 needs a
''' TaxInclusiveAmount of 119 set explicitly.
''' </summary>
<XmlType("MonetaryTotalType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class MonetaryTotalType
    ''' <summary>
    ''' The class stores LineExtensionAmount as given, so a caller that changes an invoice line must
    ''' update this total as well.
    ''' </summary>
    <XmlElement("LineExtensionAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property LineExtensionAmount As LineExtensionAmountType
    <XmlElement("TaxExclusiveAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property TaxExclusiveAmount As TaxExclusiveAmountType
    <XmlElement("TaxInclusiveAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property TaxInclusiveAmount As TaxInclusiveAmountType
    <XmlElement("AllowanceTotalAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property AllowanceTotalAmount As AllowanceTotalAmountType
    <XmlElement("ChargeTotalAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property ChargeTotalAmount As ChargeTotalAmountType
    <XmlElement("PrepaidAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property PrepaidAmount As PrepaidAmountType
    ''' <summary>
    ''' PayableAmount is written last of the totals declared here, after PrepaidAmount, following
    ''' the schema sequence.
    ''' </summary>
    <XmlElement("PayableAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property PayableAmount As PayableAmountType
End Class

Public Class MultipleOrderQuantityType : Inherits QuantityType1 : End Class
Public Class MultiplierFactorNumericType : Inherits NumericType : End Class
Public Class NameCodeType : Inherits CodeType : End Class
Public Class NameSuffixType : Inherits TextType1 : End Class
Public Class NationalityIdType : Inherits IdentifierType : End Class
Public Class NatureCodeType : Inherits CodeType : End Class
Public Class NegotiationDescriptionType : Inherits TextType1 : End Class
Public Class NetNetWeightMeasureType : Inherits MeasureType : End Class
Public Class NetTonnageMeasureType : Inherits MeasureType : End Class
Public Class NetVolumeMeasureType : Inherits MeasureType : End Class
Public Class NetWeightMeasureType : Inherits MeasureType : End Class
Public Class NetworkIdType : Inherits IdentifierType : End Class
Public Class NominationDateType : Inherits DateType : End Class
Public Class NominationTimeType : Inherits TimeType : End Class
Public Class NormalTemperatureReductionQuantityType : Inherits QuantityType1 : End Class
''' <summary>
''' NoteType is the leaf behind both PaymentTermsType.Note and InvoiceType.Note. Both are
''' collections, so an invoice can carry several free-text notes in either place.
''' </summary>
Public Class NoteType : Inherits TextType1 : End Class
Public Class NotificationTypeCodeType : Inherits CodeType : End Class
Public Class OccurrenceDateType : Inherits DateType : End Class
Public Class OccurrenceTimeType : Inherits TimeType : End Class
Public Class OnCarriageIndicatorType : Inherits IndicatorType1 : End Class
Public Class OneTimeChargeTypeType : Inherits TextType1 : End Class
Public Class OntologyUriType : Inherits IdentifierType : End Class
Public Class OpenTenderIdType : Inherits IdentifierType : End Class
Public Class OperatingYearsQuantityType : Inherits QuantityType1 : End Class
Public Class OptionalLineItemIndicatorType : Inherits IndicatorType1 : End Class
Public Class OptionsDescriptionType : Inherits TextType1 : End Class
Public Class OrderIntervalDaysNumericType : Inherits NumericType : End Class
Public Class OrderQuantityIncrementNumericType : Inherits NumericType : End Class
''' <summary>
''' Only the order's Id is declared, so an OrderReference written from this class holds a single ID
''' child.
''' </summary>
<XmlType("OrderReferenceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class OrderReferenceType
    <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Id As IdType
End Class

Public Class OrderableIndicatorType : Inherits IndicatorType1 : End Class
Public Class OrderableUnitFactorRateType : Inherits RateType : End Class
Public Class OrderableUnitType : Inherits TextType1 : End Class
Public Class OrganizationDepartmentType : Inherits TextType1 : End Class
Public Class OriginalContractingSystemIdType : Inherits IdentifierType : End Class
Public Class OriginalJobIdType : Inherits IdentifierType : End Class
Public Class OriginatorReference : Inherits DocumentReferenceType : End Class
Public Class OtherConditionsIndicatorType : Inherits IndicatorType1 : End Class
Public Class OtherInstructionType : Inherits TextType1 : End Class
Public Class OtherNameType : Inherits NameType : End Class
Public Class OutstandingQuantityType : Inherits QuantityType1 : End Class
Public Class OutstandingReasonType : Inherits TextType1 : End Class
Public Class OversupplyQuantityType : Inherits QuantityType1 : End Class
Public Class OwnerTypeCodeType : Inherits CodeType : End Class
Public Class PackLevelCodeType : Inherits CodeType : End Class
Public Class PackQuantityType : Inherits QuantityType1 : End Class
Public Class PackSizeNumericType : Inherits NumericType : End Class
Public Class PackageLevelCodeType : Inherits CodeType : End Class
Public Class PackagingTypeCodeType : Inherits CodeType : End Class
Public Class PackingCriteriaCodeType : Inherits CodeType : End Class
Public Class PackingMaterialType : Inherits TextType1 : End Class
Public Class PaidAmountType : Inherits AmountType : End Class
Public Class PaidDateType : Inherits DateType : End Class
Public Class PaidTimeType : Inherits TimeType : End Class
Public Class ParentDocumentIdType : Inherits IdentifierType : End Class
Public Class ParentDocumentLineReferenceIdType : Inherits IdentifierType : End Class
Public Class ParentDocumentVersionIdType : Inherits IdentifierType : End Class
Public Class PartPresentationCodeType : Inherits CodeType : End Class
Public Class PartecipationPercentType : Inherits NumericType : End Class
Public Class PartialDeliveryIndicatorType : Inherits IndicatorType1 : End Class
Public Class ParticipationPercentType : Inherits NumericType : End Class
Public Class PartyCapacityAmountType : Inherits AmountType : End Class
''' <summary>
''' The legal registration of a party is limited to RegistrationName, which is a
''' RegistrationNameType derived from NameType.
''' </summary>
<XmlType("PartyLegalEntityType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PartyLegalEntityType
    <XmlElement("RegistrationName", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property RegistrationName As RegistrationNameType
End Class

Public Class PartyTypeCodeType : Inherits CodeType : End Class
Public Class PartyTypeType : Inherits TextType1 : End Class
Public Class PassengerQuantityType : Inherits QuantityType1 : End Class
Public Class PasswordType : Inherits TextType1 : End Class
Public Class PayPerViewType : Inherits TextType1 : End Class
Public Class PayableAlternativeAmountType : Inherits AmountType : End Class
Public Class PayableAmountType : Inherits AmountType : End Class
Public Class PayableRoundingAmountType : Inherits AmountType : End Class
Public Class PayerReferenceType : Inherits TextType1 : End Class
Public Class PaymentChannelCodeType : Inherits CodeType : End Class
Public Class PaymentDescriptionType : Inherits TextType1 : End Class
Public Class PaymentDueDateType : Inherits DateType : End Class
Public Class PaymentFrequencyCodeType : Inherits CodeType : End Class
Public Class PaymentIdType : Inherits IdentifierType : End Class
Public Class PaymentMeansCodeType : Inherits CodeType : End Class
Public Class PaymentMeansIdType : Inherits IdentifierType : End Class
Public Class PaymentNoteType : Inherits TextType1 : End Class
Public Class PaymentOrderReferenceType : Inherits TextType1 : End Class
Public Class PaymentPercentType : Inherits NumericType : End Class
Public Class PaymentPurposeCodeType : Inherits CodeType : End Class
Public Class PaymentTermsDetailsUriType : Inherits IdentifierType : End Class
''' <summary>
''' Payment terms limited to free-text notes. Three Note entries write three Note elements inside
''' one PaymentTerms element, and InvoiceType.PaymentTerms can in turn hold several PaymentTerms.
''' </summary>
<XmlType("PaymentTermsType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class PaymentTermsType
    <XmlElement("Note", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Note As Collection(Of NoteType)
End Class

Public Class PaymentType : End Class
Public Class PenaltyAmountType : Inherits AmountType : End Class
Public Class PenaltySurchargePercentType : Inherits NumericType : End Class
Public Class PerUnitAmountType : Inherits AmountType : End Class
Public Class PersonType : End Class
Public Class PickupType : End Class
Public Class ProcessReasonType : Inherits TextType1 : End Class
Public Class ProcurementSubTypeCodeType : Inherits CodeType : End Class
Public Class ProcurementTypeCodeType : Inherits CodeType : End Class
Public Class ProductTraceIdType : Inherits IdentifierType : End Class
Public Class ProfileExecutionIdType : Inherits IdentifierType : End Class
Public Class ProfileIdType : Inherits IdentifierType : End Class
Public Class ProgressPercentType : Inherits NumericType : End Class
Public Class PromotionalEventTypeCodeType : Inherits CodeType : End Class
Public Class ProviderTypeCodeType : Inherits CodeType : End Class
Public Class PublishAwardIndicatorType : Inherits IndicatorType1 : End Class
Public Class PurposeType : Inherits TextType1 : End Class
Public Class QualityControlCodeType : Inherits CodeType : End Class
Public Class RadioCallSignIdType : Inherits IdentifierType : End Class
Public Class RailCarIdType : Inherits IdentifierType : End Class
Public Class RankType : Inherits TextType1 : End Class
Public Class ReceiptAdviceDocumentReference : Inherits DocumentReferenceType : End Class
Public Class ReceiptLineType : End Class
Public Class ReceivedDateType : Inherits DateType : End Class
Public Class ReceivedElectronicTenderQuantityType : Inherits QuantityType1 : End Class
Public Class ReceivedForeignTenderQuantityType : Inherits QuantityType1 : End Class
Public Class ReceivedQuantityType : Inherits QuantityType1 : End Class
Public Class ReceivedTenderQuantityType : Inherits QuantityType1 : End Class
Public Class ReferenceDateType : Inherits DateType : End Class
Public Class ReferenceIdType : Inherits IdentifierType : End Class
Public Class ReferenceTimeType : Inherits TimeType : End Class
Public Class ReferenceType : Inherits TextType1 : End Class
Public Class ReferencedConsignmentIdType : Inherits IdentifierType : End Class
Public Class RefrigeratedIndicatorType : Inherits IndicatorType1 : End Class
Public Class RefrigerationOnIndicatorType : Inherits IndicatorType1 : End Class
Public Class RegionType : Inherits TextType1 : End Class
Public Class RegisteredDateType : Inherits DateType : End Class
Public Class RegisteredTimeType : Inherits TimeType : End Class
Public Class RegistrationDateType : Inherits DateType : End Class
Public Class RegistrationExpirationDateType : Inherits DateType : End Class
Public Class RegistrationIdType : Inherits IdentifierType : End Class
Public Class RegistrationNameType : Inherits NameType : End Class
Public Class RegistrationNationalityIdType : Inherits IdentifierType : End Class
Public Class RegistrationNationalityType : Inherits TextType1 : End Class
Public Class RegulatoryDomainType : Inherits TextType1 : End Class
Public Class RequestForTenderLineType : End Class
Public Class ResultOfVerificationType : End Class
''' <summary>
''' AllowanceChargeType uses this class as a collection and TaxSubtotalType uses it as a single
''' value. The same class is therefore written as TaxCategory in both places, with Id, Percent,
''' exemption data and TaxScheme in schema order.
''' </summary>
<XmlType("TaxCategoryType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TaxCategoryType
    <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Id As IdType
    ''' <summary>
    ''' Percent is written as set, and nothing here checks it against Id, so the caller must keep a
    ''' category code and its rate in agreement.
    ''' </summary>
    <XmlElement("Percent", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Percent As PercentType
    ''' <summary>
    ''' The exemption code is a single value and the exemption reasons are a collection of texts.
    ''' Either can be left Nothing to omit it.
    ''' </summary>
    <XmlElement("TaxExemptionReasonCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property TaxExemptionReasonCode As TaxExemptionReasonCodeType
    <XmlElement("TaxExemptionReason", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property TaxExemptionReason As Collection(Of TaxExemptionReasonType)
    ''' <summary>
    ''' TaxScheme is a nested aggregate, so its element takes the aggregate namespace.
    ''' </summary>
    <XmlElement("TaxScheme", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property TaxScheme As TaxSchemeType
End Class

''' <summary>
''' One tax subtotal: the taxable base, the tax on it and the category it falls under. For a base of
''' 100 at a category Percent of 19, the caller supplies 19 as TaxAmount, because no member here
''' derives it.
''' </summary>
<XmlType("TaxSubtotalType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TaxSubtotalType
    <XmlElement("TaxableAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property TaxableAmount As TaxableAmountType
    <XmlElement("TaxAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property TaxAmount As TaxAmountType
    ''' <summary>
    ''' Unlike AllowanceChargeType.TaxCategory, this is a single value, so each subtotal is written
    ''' with exactly one category.
    ''' </summary>
    <XmlElement("TaxCategory", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property TaxCategory As TaxCategoryType
End Class

Public Class TelecommunicationsServiceCallType : Inherits TextType1 : End Class
Public Class TelecommunicationsServiceCategoryCodeType : Inherits CodeType : End Class
Public Class TelecommunicationsServiceCategoryType : Inherits TextType1 : End Class
Public Class TelecommunicationsSupplyTypeCodeType : Inherits CodeType : End Class
Public Class TelecommunicationsSupplyTypeType : Inherits TextType1 : End Class
Public Class TelefaxType : Inherits TextType1 : End Class
Public Class TelephoneType : Inherits TextType1 : End Class
Public Class TenderEnvelopeIdType : Inherits IdentifierType : End Class
Public Class TenderEnvelopeTypeCodeType : Inherits CodeType : End Class
Public Class TenderResultCodeType : Inherits CodeType : End Class
Public Class TendererRequirementTypeCodeType : Inherits CodeType : End Class
Public Class TendererRoleCodeType : Inherits CodeType : End Class
Public Class TestMethodType : Inherits TextType1 : End Class
''' <summary>
''' A text value with an optional language: Value is the element content, and the two language
''' properties become attributes. The XmlType gives it the name TextType in the CCTS namespace,
''' which must stay unique there for the serializer to build.
''' </summary>
<XmlType("TextType", Namespace:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>
Public Class TextType
    ''' <summary>
    ''' As with CodeType, a Nothing Value still writes the element, empty, when the object itself is
    ''' set.
    ''' </summary>
    <XmlText()> Public Property Value As String
    ''' <summary>
    ''' LanguageId and LanguageLocaleId appear only when set; a Nothing value leaves the attribute
    ''' out.
    ''' </summary>
    <XmlAttribute("languageID")> Public Property LanguageId As String
    <XmlAttribute("languageLocaleID")> Public Property LanguageLocaleId As String
End Class

Public Class ThirdPartyPayerIndicatorType : Inherits IndicatorType1 : End Class
Public Class ThresholdAmountType : Inherits AmountType : End Class
Public Class ThresholdQuantityType : Inherits QuantityType1 : End Class
Public Class ThresholdValueComparisonCodeType : Inherits CodeType : End Class
Public Class TierRangeType : Inherits TextType1 : End Class
Public Class TierRatePercentType : Inherits NumericType : End Class
Public Class TimeAmountType : Inherits TextType1 : End Class
Public Class TimeDeltaDaysQuantityType : Inherits QuantityType1 : End Class
Public Class TimeFrequencyCodeType : Inherits CodeType : End Class
Public Class TimezoneOffsetType : Inherits TextType1 : End Class
Public Class TimingComplaintType : Inherits TextType1 : End Class
Public Class TitleType : Inherits TextType1 : End Class
Public Class ToOrderIndicatorType : Inherits IndicatorType1 : End Class
''' <summary>
''' The Total* classes here are bare derivatives of AmountType or QuantityType1. Each is written
''' under the element name chosen by whichever property holds it.
''' </summary>
Public Class TotalAmountType : Inherits AmountType : End Class
Public Class TotalBalanceAmountType : Inherits AmountType : End Class
Public Class TotalConsumedQuantityType : Inherits QuantityType1 : End Class
Public Class TotalCreditAmountType : Inherits AmountType : End Class
Public Class TotalDebitAmountType : Inherits AmountType : End Class
Public Class TotalDeliveredQuantityType : Inherits QuantityType1 : End Class
Public Class TotalGoodsItemQuantityType : Inherits QuantityType1 : End Class
Public Class TotalInvoiceAmountType : Inherits AmountType : End Class
Public Class TotalMeteredQuantityType : Inherits QuantityType1 : End Class
Public Class TotalPackageQuantityType : Inherits QuantityType1 : End Class
Public Class TotalPackagesQuantityType : Inherits QuantityType1 : End Class
Public Class TotalPaymentAmountType : Inherits AmountType : End Class
Public Class TotalTaskAmountType : Inherits AmountType : End Class
Public Class TotalTaxAmountType : Inherits AmountType : End Class
Public Class TotalTransportHandlingUnitQuantityType : Inherits QuantityType1 : End Class
Public Class TraceIdType : Inherits IdentifierType : End Class
Public Class TrackingDeviceCodeType : Inherits CodeType : End Class
Public Class TrackingIdType : Inherits IdentifierType : End Class
Public Class TradeItemPackingLabelingTypeCodeType : Inherits CodeType : End Class
Public Class TradeServiceCodeType : Inherits CodeType : End Class
Public Class TradingRestrictionsType : Inherits TextType1 : End Class
Public Class TrainIdType : Inherits IdentifierType : End Class
Public Class TransactionCurrencyTaxAmountType : Inherits AmountType : End Class
Public Class TransitDirectionCodeType : Inherits CodeType : End Class
Public Class TransportAuthorizationCodeType : Inherits CodeType : End Class
Public Class TransportEmergencyCardCodeType : Inherits CodeType : End Class
Public Class TransportEquipmentSealType : End Class
Public Class TransportEquipmentTypeCodeType : Inherits CodeType : End Class
Public Class TransportEventTypeCodeType : Inherits CodeType : End Class
Public Class TransportExecutionPlanReferenceIdType : Inherits IdentifierType : End Class
Public Class TransportHandlingUnitTypeCodeType : Inherits CodeType : End Class
Public Class TransportMeansTypeCodeType : Inherits CodeType : End Class
Public Class TransportModeCodeType : Inherits CodeType : End Class
Public Class TransportServiceCodeType : Inherits CodeType : End Class
Public Class TransportServiceProviderRemarksType : Inherits TextType1 : End Class
Public Class TransportServiceProviderSpecialTermsType : Inherits TextType1 : End Class
Public Class TransportUserRemarksType : Inherits TextType1 : End Class
Public Class TransportUserSpecialTermsType : Inherits TextType1 : End Class
Public Class TransportationServiceDescriptionType : Inherits TextType1 : End Class
Public Class TransportationServiceDetailsUriType : Inherits IdentifierType : End Class
''' <summary>
''' TypeCodeType is a plain CodeType derivative. InvoiceTypeCodeType below is a separate class, so
''' neither can stand in for the other.
''' </summary>
Public Class TypeCodeType : Inherits CodeType : End Class
Public Class UblVersionIdType : Inherits IdentifierType : End Class
Public Class UndgCodeType : Inherits CodeType : End Class
Public Class UnknownPriceIndicatorType : Inherits IndicatorType1 : End Class
Public Class UnstructuredPriceType : End Class
Public Class UpperOrangeHazardPlacardIdType : Inherits IdentifierType : End Class
Public Class UrgencyCodeType : Inherits CodeType : End Class
Public Class UriType : Inherits IdentifierType : End Class
Public Class UtilityItemType : End Class
Public Class UtilityStatementTypeCodeType : Inherits CodeType : End Class
Public Class UuidType : Inherits IdentifierType : End Class
Public Class ValidateProcessType : Inherits TextType1 : End Class
Public Class ValidateToolType : Inherits TextType1 : End Class
Public Class ValidateToolVersionType : Inherits TextType1 : End Class
Public Class ValidationDateType : Inherits DateType : End Class
Public Class ValidationTimeType : Inherits TimeType : End Class
Public Class ValidatorIdType : Inherits IdentifierType : End Class
Public Class ValidityStartDateType : Inherits DateType : End Class
Public Class ValueAmountType : Inherits AmountType : End Class
Public Class ValueMeasureType : Inherits MeasureType : End Class
Public Class ValueQualifierType : Inherits TextType1 : End Class

''' <summary>
''' The UBL 2.1 Invoice document (root element Invoice), with the members that Gen.GenXML fills.
''' </summary>
<XmlType("InvoiceType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:Invoice-2"), XmlRoot("Invoice", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:Invoice-2", IsNullable:=False)>
Public Class InvoiceType
    ''' <summary>
    ''' Members follow the UBL Invoice sequence from CustomizationID to InvoiceLine. XmlSerializer
    ''' writes them in reflected order, in practice declaration order, so a new member must go at
    ''' its schema position. On reading, elements of a fuller UBL invoice that no member declares
    ''' are skipped, with an UnknownElement event but no exception, so a read-then-write round trip
    ''' drops them.
    ''' </summary>
    <XmlElement("CustomizationID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property CustomizationId As CustomizationIdType
    ''' <summary>
    ''' In UBL, CustomizationId and ProfileId identify the specification and business process the
    ''' invoice follows, and they come first among the members declared here.
    ''' </summary>
    <XmlElement("ProfileID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property ProfileId As ProfileIdType
    <XmlElement("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Id As IdType
    ''' <summary>
    ''' IssueDate and DueDate are date leaves. Leaving DueDate as Nothing omits its element.
    ''' </summary>
    <XmlElement("IssueDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property IssueDate As IssueDateType
    <XmlElement("DueDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property DueDate As DueDateType
    <XmlElement("InvoiceTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property InvoiceTypeCode As InvoiceTypeCodeType
    ''' <summary>
    ''' Each Note entry becomes its own Note element, written right after InvoiceTypeCode.
    ''' </summary>
    <XmlElement("Note", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property Note As Collection(Of NoteType)
    <XmlElement("TaxPointDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property TaxPointDate As TaxPointDateType
    <XmlElement("DocumentCurrencyCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property DocumentCurrencyCode As DocumentCurrencyCodeType
    <XmlElement("AccountingCost", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property AccountingCost As AccountingCostType
    ''' <summary>
    ''' BuyerReference and OrderReference are independent, so setting one does not fill the other.
    ''' </summary>
    <XmlElement("BuyerReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> Public Property BuyerReference As BuyerReferenceType
    ''' <summary>
    ''' Several PeriodType entries write several InvoicePeriod elements in a row.
    ''' </summary>
    <XmlElement("InvoicePeriod", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property InvoicePeriod As Collection(Of PeriodType)
    <XmlElement("OrderReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property OrderReference As OrderReferenceType
    ''' <summary>
    ''' The three document-reference properties share DocumentReferenceType, and only the XmlElement
    ''' name tells them apart. Moving an entry from one collection to another therefore changes the
    ''' element it is written as.
    ''' </summary>
    <XmlElement("OriginatorDocumentReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property OriginatorDocumentReference As Collection(Of DocumentReferenceType)
    <XmlElement("ContractDocumentReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property ContractDocumentReference As Collection(Of DocumentReferenceType)
    <XmlElement("AdditionalDocumentReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property AdditionalDocumentReference As Collection(Of DocumentReferenceType)
    <XmlElement("ProjectReference", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property ProjectReference As Collection(Of ProjectReferenceType)
    ''' <summary>
    ''' Supplier and customer are single aggregates of their own party types, each written once when
    ''' set.
    ''' </summary>
    <XmlElement("AccountingSupplierParty", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property AccountingSupplierParty As SupplierPartyType
    <XmlElement("AccountingCustomerParty", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property AccountingCustomerParty As CustomerPartyType
    ''' <summary>
    ''' Delivery, PaymentMeans, PaymentTerms and AllowanceCharge are collections, written as runs of
    ''' sibling elements in that order.
    ''' </summary>
    <XmlElement("Delivery", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property Delivery As Collection(Of DeliveryType)
    <XmlElement("PaymentMeans", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property PaymentMeans As Collection(Of PaymentMeansType)
    <XmlElement("PaymentTerms", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property PaymentTerms As Collection(Of PaymentTermsType)
    <XmlElement("AllowanceCharge", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property AllowanceCharge As Collection(Of AllowanceChargeType)
    ''' <summary>
    ''' TaxTotal entries are written in collection order.
    ''' </summary>
    <XmlElement("TaxTotal", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property TaxTotal As Collection(Of TaxTotalType)
    ''' <summary>
    ''' LegalMonetaryTotal is the invoice's single MonetaryTotalType, written after the TaxTotal
    ''' entries.
    ''' </summary>
    <XmlElement("LegalMonetaryTotal", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property LegalMonetaryTotal As MonetaryTotalType
    ''' <summary>
    ''' InvoiceLine comes last. An invoice with three lines writes three InvoiceLine elements
    ''' directly under Invoice, and an empty collection writes none.
    ''' </summary>
    <XmlElement("InvoiceLine", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> Public Property InvoiceLine As Collection(Of InvoiceLineType)
End Class

''' <summary>
''' Unlike the other CodeType derivatives in this file, this class carries its own XmlType, which
''' names it in the basic-components namespace instead of the serializer's default. This matters
''' only where the type must be named, such as in xsi:type or a schema export. Its content and
''' attributes come from CodeType.
''' </summary>
<XmlType("InvoiceTypeCodeType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
Public Class InvoiceTypeCodeType : Inherits CodeType : End Class
