' Maps an XML element of the UBL unqualified data type IndicatorType (in the
' UnqualifiedDataTypes-2 namespace) to one Boolean that XmlSerializer reads from and writes to the
' element's text. XmlType and XmlRoot fix the element and type names, so this class can be
' serialized on its own as a root element. The long XmlInclude list registers each named indicator
' type with the serializer, so it can recognize those types when reading or writing a member
' declared as this class. The Description attribute only carries the schema's documentation text
' and does not affect serialization.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' A list of two mutually exclusive Boolean values that express the only possible states of a property.
''' </summary>
<Serializable(), DebuggerStepThrough(), DesignerCategory("code"), Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UBLUDT0000012</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UDT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Indicator. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A list of two mutually exclusive Boolean values that express the only possible states of a property.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Indicator</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>"), GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("IndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), XmlRoot("IndicatorType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:UnqualifiedDataTypes-2"), XmlInclude(GetType(AcceptedIndicatorType)), XmlInclude(GetType(AdValoremIndicatorType)), XmlInclude(GetType(AnimalFoodApprovedIndicatorType)), XmlInclude(GetType(AnimalFoodIndicatorType)), XmlInclude(GetType(AuctionConstraintIndicatorType)), XmlInclude(GetType(BackOrderAllowedIndicatorType)), XmlInclude(GetType(BalanceBroughtForwardIndicatorType)), XmlInclude(GetType(BasedOnConsensusIndicatorType)), XmlInclude(GetType(BindingOnBuyerIndicatorType)), XmlInclude(GetType(BulkCargoIndicatorType)), XmlInclude(GetType(CandidateReductionConstraintIndicatorType)), XmlInclude(GetType(CatalogueIndicatorType)), XmlInclude(GetType(CompletionIndicatorType)), XmlInclude(GetType(ConsolidatableIndicatorType)), XmlInclude(GetType(ContainerizedIndicatorType)), XmlInclude(GetType(CopyIndicatorType)), XmlInclude(GetType(CustomsImportClassifiedIndicatorType)), XmlInclude(GetType(DangerousGoodsApprovedIndicatorType)), XmlInclude(GetType(FollowupContractIndicatorType)), XmlInclude(GetType(FreeOfChargeIndicatorType)), XmlInclude(GetType(FrozenDocumentIndicatorType)), XmlInclude(GetType(FullyPaidSharesIndicatorType)), XmlInclude(GetType(GeneralCargoIndicatorType)), XmlInclude(GetType(GovernmentAgreementConstraintIndicatorType)), XmlInclude(GetType(HazardousRiskIndicatorType)), XmlInclude(GetType(HumanFoodApprovedIndicatorType)), XmlInclude(GetType(HumanFoodIndicatorType)), XmlInclude(GetType(ChargeIndicatorType)), XmlInclude(GetType(IndicationIndicatorType)), XmlInclude(GetType(ItemUpdateRequestIndicatorType)), XmlInclude(GetType(LegalStatusIndicatorType)), XmlInclude(GetType(LivestockIndicatorType)), XmlInclude(GetType(MarkAttentionIndicatorType)), XmlInclude(GetType(MarkCareIndicatorType)), XmlInclude(GetType(OnCarriageIndicatorType)), XmlInclude(GetType(OptionalLineItemIndicatorType)), XmlInclude(GetType(OrderableIndicatorType)), XmlInclude(GetType(OtherConditionsIndicatorType)), XmlInclude(GetType(PartialDeliveryIndicatorType)), XmlInclude(GetType(PowerIndicatorType)), XmlInclude(GetType(PreCarriageIndicatorType)), XmlInclude(GetType(PrepaidIndicatorType)), XmlInclude(GetType(PricingUpdateRequestIndicatorType)), XmlInclude(GetType(PrizeIndicatorType)), XmlInclude(GetType(PublishAwardIndicatorType)), XmlInclude(GetType(RefrigeratedIndicatorType)), XmlInclude(GetType(RefrigerationOnIndicatorType)), XmlInclude(GetType(RequiredCurriculaIndicatorType)), XmlInclude(GetType(ReturnabilityIndicatorType)), XmlInclude(GetType(ReturnableMaterialIndicatorType)), XmlInclude(GetType(SoleProprietorshipIndicatorType)), XmlInclude(GetType(SpecialSecurityIndicatorType)), XmlInclude(GetType(SplitConsignmentIndicatorType)), XmlInclude(GetType(StatusAvailableIndicatorType)), XmlInclude(GetType(TaxEvidenceIndicatorType)), XmlInclude(GetType(TaxIncludedIndicatorType)), XmlInclude(GetType(ThirdPartyPayerIndicatorType)), XmlInclude(GetType(ToOrderIndicatorType)), XmlInclude(GetType(UnknownPriceIndicatorType)), XmlInclude(GetType(VariantConstraintIndicatorType))>
Public Class IndicatorType1


    ''' <summary>
    ''' Backing store for Value. It starts as False, so a new instance that is never assigned
    ''' serializes as "false" and not as an empty element, because a non-nullable Boolean always has
    ''' a value to write.
    ''' </summary>
    Private _Value As Boolean

    ''' <summary>
    ''' XmlText makes the Boolean the element's character content, not a child element or attribute.
    ''' XmlSerializer writes "true" or "false" and, on reading, accepts "true", "false", "1" or "0"
    ''' through XmlConvert. Any other text makes deserialization throw.
    ''' </summary>
    <XmlText()>
    Public Property Value() As Boolean
        Get
            ' Returns the stored flag unchanged; the getter does no conversion.
            Return _Value
        End Get
        Set(value As Boolean)
            ' The setter stores the value without checks, because either Boolean is a valid
            ' indicator state.
            _Value = value
        End Set
    End Property

End Class
