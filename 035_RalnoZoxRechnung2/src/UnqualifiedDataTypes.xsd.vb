' Maps four type names from the UBL UnqualifiedDataTypes-2 namespace onto .NET classes that
' System.Xml.Serialization.XmlSerializer can read and write. None of the classes declares a member
' of its own. Each one inherits from a base class and carries attributes that set its XML type
' name and namespace. Through XmlInclude, each also lists the further types the serializer must
' know when it builds a serializer for that class. Option Strict Off allows implicit narrowing
' conversions and late binding in this file, while Option Explicit On still requires every
' variable to be declared.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml
Imports System.Xml.Serialization


''' <summary>
''' Rate type in the UDT namespace that adds nothing to NumericType, so whatever value and
''' attributes it writes come from that base. The XmlType name "RateType" sets the schema type name
''' and any xsi:type value the serializer uses; it does not depend on the class name. The XmlInclude
''' list registers the rate subtypes, and RateType itself, so they can be written and read with an
''' xsi:type marker. A type the serializer was never told about can make XmlSerializer reject it.
''' DescriptionAttribute only stores CCTS documentation text for reflection and has no effect on the
''' XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("RateType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AmountRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CalculationRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderableUnitFactorRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SourceCurrencyBaseRateType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetCurrencyBaseRateType)),  _
 System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00" & _
    "00017</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:docu" & _
    "mentation:2"">UDT</ccts:CategoryCode> <ccts:VersionID xmlns:ccts=""urn:un:unece:un" & _
    "cefact:documentation:2"">1.0</ccts:VersionID> <ccts:DictionaryEntryName xmlns:cc" & _
    "ts=""urn:un:unece:uncefact:documentation:2"">Rate. Type</ccts:DictionaryEntryName>" & _
    " <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A numeric e" & _
    "xpression of a rate that is assigned or is determined by calculation, counting, " & _
    "or sequencing. It does not require a unit of quantity or unit of measure.</ccts:" & _
    "Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:docu" & _
    "mentation:2"">Rate</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=" & _
    """urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>  _
Public Class RateType
    Inherits NumericType
    
End Class

''' <summary>
''' The class is named QuantityType1 because its base class already holds the name QuantityType. The
''' XmlType and XmlRoot attributes still give it the XML name "QuantityType" in the UDT namespace,
''' so renaming the class leaves the XML unchanged, while editing those strings changes it. Unlike
''' RateType, it declares an XmlRoot, so an instance serialized on its own becomes a document
''' element named QuantityType. The XmlInclude list names the base QuantityType alongside the
''' quantity subtypes. That makes all of them known to a serializer built for this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("QuantityType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlRootAttribute("QuantityType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualTemperatureReductionQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BackorderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BasicConsumedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BatchQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsignmentQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumerUnitQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionEnergyQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionWaterQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContentUnitQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CreditedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CrewQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomsTariffQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DebitedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DeliveredQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DifferenceTemperatureReductionQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EmployeeQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedConsumedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedOverallContractQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpectedOperatorQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpectedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GasPressureQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChargeableQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChildConsignmentQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InvoicedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestMeterQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumBackorderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumOperatorQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumOrderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumVariantQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumBackorderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumInventoryQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumOrderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MultipleOrderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NormalTemperatureReductionQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OperatingYearsQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OutstandingQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OversupplyQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PassengerQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PerformanceValueQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreviousMeterQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(QuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedElectronicTenderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedForeignTenderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceivedTenderQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RejectedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReturnableQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SharesNumberQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShortQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TargetInventoryQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ThresholdQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeDeltaDaysQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalConsumedQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalDeliveredQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalGoodsItemQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalMeteredQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalPackageQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalPackagesQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TotalTransportHandlingUnitQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueQuantityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VarianceQuantityType)),  _
 System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00" & _
    "00018</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:docu" & _
    "mentation:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:" & _
    "un:unece:uncefact:documentation:2"">Quantity. Type</ccts:DictionaryEntryName> <cc" & _
    "ts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:Versio" & _
    "nID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A count" & _
    "ed number of non-monetary units, possibly including a fractional part.</ccts:Def" & _
    "inition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:document" & _
    "ation:2"">Quantity</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=" & _
    """urn:un:unece:uncefact:documentation:2"">decimal</ccts:PrimitiveType>")>  _
Public Class QuantityType1
    Inherits QuantityType
    
End Class

''' <summary>
''' Same pattern for text: TextType1 takes the suffix because TextType is its base, and XmlType plus
''' XmlRoot map it back to "TextType" in the UDT namespace. It adds no members, so its content and
''' attributes come from TextType. The long XmlInclude list, which also names TextType, makes the
''' listed text types known to a serializer built for this class, so they can be written and read
''' with an xsi:type marker. The order of the attributes has no effect, since .NET attributes are
''' unordered.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("TextType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlRootAttribute("TextType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AcceptedVariantsDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AccountingCostType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ActivityTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AdditionalConditionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AdditionalInformationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AgencyNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AllowanceChargeReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ApprovalStatusType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AwardingCriterionDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BackorderReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BirthplaceNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BuildingNumberType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BuyerReferenceType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CalculationExpressionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CancellationNoteType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CandidateStatementType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CanonicalizationMethodType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CarrierServiceInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CertificateTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CodeValueType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CommentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CompanyLegalFormType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConditionsDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConditionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConditionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumersEnergyLevelType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionLevelType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumptionTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractSubdivisionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContractTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CorrectionTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CountrySubentityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CurrentChargeTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomerReferenceType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CustomsClearanceServiceInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DamageRemarksType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DataSendingCapabilityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DeliveryInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DemurrageInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DepartmentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DistrictType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentHashType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentStatusReasonDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DutyType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ElectronicDeviceDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ElectronicMailType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExclusionReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExemptionReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExpressionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExtensionAgencyNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExtensionReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ExtensionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FeeDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FloorType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ForwarderServiceInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FrequencyType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FundingProgramType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HandlingInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HashAlgorithmMethodType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HaulageInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HeatingTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChangeConditionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ChannelType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CharacteristicsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InformationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InhouseMailType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InstructionNoteType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(InvoicingPartyReferenceType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(JobTitleType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(JustificationDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(JustificationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(KeywordType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LatestMeterReadingMethodType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LegalReferenceType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LimitationDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LineType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ListValueType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LocationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LoginType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LossRiskType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LowTendersDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MarkAttentionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MarkCareType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MaximumValueType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeterConstantType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeterNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeterNumberType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeterReadingCommentsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MeterReadingTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumImprovementBidType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MinimumValueType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MonetaryScopeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MovieTitleType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NameSuffixType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NegotiationDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NoteType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OneTimeChargeTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OptionsDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderableUnitType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizationDepartmentType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OtherInstructionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OutstandingReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackingMaterialType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PartyTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PasswordType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PayerReferenceType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentNoteType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PaymentOrderReferenceType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PayPerViewType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PersonalSituationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PhoneNumberType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PlacardEndorsementType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PlacardNotationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PlotIdentificationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PostalZoneType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PostboxType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreviousMeterReadingMethodType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceChangeReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceRevisionFormulaDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PriceTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PrintQualifierType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PriorityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PrizeDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProcessDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ProcessReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PurposeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RankType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReferenceType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RegionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RegistrationNationalityType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RegulatoryDomainType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RejectionNoteType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RejectReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RemarksType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReplenishmentOwnerDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ResidenceTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ResolutionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RoleDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RoomType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SealingPartyTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceNumberCalledType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShippingMarksType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShipsRequirementsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SignatureMethodType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SpecialInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SpecialServiceInstructionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SpecialTermsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SpecialTransportRequirementsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(StatusReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SubscriberTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SummaryDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TariffDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TaxExemptionReasonType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TechnicalCommitteeDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TelecommunicationsServiceCallType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TelecommunicationsServiceCategoryType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TelecommunicationsSupplyTypeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TelefaxType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TelephoneType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TestMethodType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TextType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TierRangeType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeAmountType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TimezoneOffsetType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TimingComplaintType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TitleType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TradingRestrictionsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportationServiceDescriptionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportServiceProviderRemarksType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportServiceProviderSpecialTermsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportUserRemarksType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportUserSpecialTermsType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidateProcessType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidateToolType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidateToolVersionType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueQualifierType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValueType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WarrantyInformationType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WeightType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WorkPhaseType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(XPathType)),  _
 System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00" & _
    "00019</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:docu" & _
    "mentation:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:" & _
    "un:unece:uncefact:documentation:2"">Text. Type</ccts:DictionaryEntryName> <ccts:V" & _
    "ersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID>" & _
    " <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A characte" & _
    "r string (i.e. a finite set of characters), generally in the form of words of a " & _
    "language.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unec" & _
    "e:uncefact:documentation:2"">Text</ccts:RepresentationTermName> <ccts:PrimitiveTy" & _
    "pe xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType" & _
    ">")>  _
Public Class TextType1
    Inherits TextType
    
End Class

''' <summary>
''' NameType derives from TextType directly rather than from TextType1, and its class name does not
''' clash with its base. XmlType maps it to "NameType" in the UDT namespace without any suffix. Like
''' RateType it declares no XmlRoot; in this file, only QuantityType1 and TextType1 carry an
''' explicit root element name. The XmlInclude list registers the name subtypes and NameType itself
''' with the serializer. DesignerCategory("code") makes Visual Studio open the class in the code
''' editor instead of a component designer. DebuggerStepThrough lets the debugger pass over it when
''' stepping.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("NameType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AdditionalStreetNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AliasNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BlockNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BrandNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BuildingNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CategoryNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CityNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CitySubdivisionNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FamilyNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FileNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(HolderNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MiddleNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ModelNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OtherNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RegistrationNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RetailEventNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(RoamingPartnerNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(StreetNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TechnicalNameType)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(VesselNameType)),  _
 System.ComponentModel.DescriptionAttribute("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT00" & _
    "00020</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:docu" & _
    "mentation:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:" & _
    "un:unece:uncefact:documentation:2"">Name. Type</ccts:DictionaryEntryName> <ccts:V" & _
    "ersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID>" & _
    " <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A characte" & _
    "r string that constitutes the distinctive designation of a person, place, thing " & _
    "or concept.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:un" & _
    "ece:uncefact:documentation:2"">Name</ccts:RepresentationTermName> <ccts:Primitive" & _
    "Type xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveTy" & _
    "pe>")>  _
Public Class NameType
    Inherits TextType
    
End Class
