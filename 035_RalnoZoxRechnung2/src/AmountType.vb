' Maps a monetary amount to and from XML through XmlSerializer. The decimal number becomes the
' element's text, and the currency code and code-list version become the currencyID and
' currencyCodeListVersionID attributes. Every member is a plain field behind a pass-through
' property, so no value is checked, rounded or normalized on the way in or out. The XmlInclude
' list lets the serializer accept a listed subclass wherever an AmountType member appears and mark
' it with xsi:type; those subclasses inherit these three members unchanged.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Serializable lets runtime serializers copy the private fields directly. Description only carries
''' the dictionary metadata text for tooling and does not change the XML produced. XmlType and
''' XmlRoot place the type, and any top-level root element, in the core component namespace. A
''' subclass missing from the XmlInclude list fails to serialize through an AmountType reference
''' unless the serializer is told of it another way.
''' </summary>
<Serializable()>
<Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000001</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">CCT</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Amount. Type</ccts:DictionaryEntryName> <ccts:VersionID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">1.0</ccts:VersionID> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">A number of monetary units specified in a currency where the unit of the currency is explicit or implied.</ccts:Definition> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Amount</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">decimal</ccts:PrimitiveType>")>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("AmountType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlRoot("AmountType", [Namespace]:="urn:un:unece:uncefact:data:specification:CoreComponentTypeSchemaModule:2")>
<XmlInclude(GetType(AdvertisementAmountType))>
<XmlInclude(GetType(AllowanceTotalAmountType))>
<XmlInclude(GetType(AmountType))>
<XmlInclude(GetType(AmountType))>
<XmlInclude(GetType(AnnualAverageAmountType))>
<XmlInclude(GetType(AverageAmountType))>
<XmlInclude(GetType(AverageSubsequentContractAmountType))>
<XmlInclude(GetType(BalanceAmountType))>
<XmlInclude(GetType(BaseAmountType))>
<XmlInclude(GetType(CallBaseAmountType))>
<XmlInclude(GetType(CallExtensionAmountType))>
<XmlInclude(GetType(CorporateStockAmountType))>
<XmlInclude(GetType(CorrectionAmountType))>
<XmlInclude(GetType(CorrectionUnitAmountType))>
<XmlInclude(GetType(CreditLineAmountType))>
<XmlInclude(GetType(DebitLineAmountType))>
<XmlInclude(GetType(DeclaredCarriageValueAmountType))>
<XmlInclude(GetType(DeclaredCustomsValueAmountType))>
<XmlInclude(GetType(DeclaredForCarriageValueAmountType))>
<XmlInclude(GetType(DeclaredStatisticsValueAmountType))>
<XmlInclude(GetType(DocumentationFeeAmountType))>
<XmlInclude(GetType(EstimatedAmountType))>
<XmlInclude(GetType(EstimatedOverallContractAmountType))>
<XmlInclude(GetType(FaceValueAmountType))>
<XmlInclude(GetType(FeeAmountType))>
<XmlInclude(GetType(FreeOnBoardValueAmountType))>
<XmlInclude(GetType(HigherTenderAmountType))>
<XmlInclude(GetType(ChargeTotalAmountType))>
<XmlInclude(GetType(InsurancePremiumAmountType))>
<XmlInclude(GetType(InsuranceValueAmountType))>
<XmlInclude(GetType(InventoryValueAmountType))>
<XmlInclude(GetType(LiabilityAmountType))>
<XmlInclude(GetType(LineExtensionAmountType))>
<XmlInclude(GetType(LowerTenderAmountType))>
<XmlInclude(GetType(MarketValueAmountType))>
<XmlInclude(GetType(MaximumAdvertisementAmountType))>
<XmlInclude(GetType(MaximumAmountType))>
<XmlInclude(GetType(MaximumPaidAmountType))>
<XmlInclude(GetType(MinimumAmountType))>
<XmlInclude(GetType(PaidAmountType))>
<XmlInclude(GetType(PartyCapacityAmountType))>
<XmlInclude(GetType(PayableAlternativeAmountType))>
<XmlInclude(GetType(PayableAmountType))>
<XmlInclude(GetType(PayableRoundingAmountType))>
<XmlInclude(GetType(PenaltyAmountType))>
<XmlInclude(GetType(PerUnitAmountType))>
<XmlInclude(GetType(PrepaidAmountType))>
<XmlInclude(GetType(PriceAmountType))>
<XmlInclude(GetType(RequiredFeeAmountType))>
<XmlInclude(GetType(RoundingAmountType))>
<XmlInclude(GetType(SettlementDiscountAmountType))>
<XmlInclude(GetType(TaxableAmountType))>
<XmlInclude(GetType(TaxAmountType))>
<XmlInclude(GetType(TaxEnergyAmountType))>
<XmlInclude(GetType(TaxEnergyBalanceAmountType))>
<XmlInclude(GetType(TaxEnergyOnAccountAmountType))>
<XmlInclude(GetType(TaxExclusiveAmountType))>
<XmlInclude(GetType(TaxInclusiveAmountType))>
<XmlInclude(GetType(ThresholdAmountType))>
<XmlInclude(GetType(TotalAmountType))>
<XmlInclude(GetType(TotalBalanceAmountType))>
<XmlInclude(GetType(TotalCreditAmountType))>
<XmlInclude(GetType(TotalDebitAmountType))>
<XmlInclude(GetType(TotalInvoiceAmountType))>
<XmlInclude(GetType(TotalPaymentAmountType))>
<XmlInclude(GetType(TotalTaskAmountType))>
<XmlInclude(GetType(TotalTaxAmountType))>
<XmlInclude(GetType(TransactionCurrencyTaxAmountType))>
<XmlInclude(GetType(ValueAmountType))>
Public Class AmountType

    ''' <summary>
    ''' Decimal keeps the written scale: a parsed 12.50 stays 12.50 and is written back as 12.50,
    ''' not 12.5. It defaults to 0 when never set, and is then serialized as the text 0.
    ''' </summary>
    Private _Value As Decimal
    ''' <summary>
    ''' Null by default. A null currency leaves the currencyID attribute out of the XML, while an
    ''' empty string writes the attribute with an empty value.
    ''' </summary>
    Private _CurrencyId As String
    ''' <summary>
    ''' Independent of the currency field: it can be set without a currency, and it is written or
    ''' omitted on its own.
    ''' </summary>
    Private _CurrencyCodeListVersionId As String

    ''' <summary>
    ''' XmlText makes the number the element's character content, written and read in invariant
    ''' format with a period as the decimal separator. Text such as 12,50 fails to deserialize
    ''' rather than being read as twelve and a half.
    ''' </summary>
    <XmlText()>
    Public Property Value() As Decimal
        Get
            Return Me._Value
        End Get
        Set(value As Decimal)
            ' No rounding or range check happens here, so any Decimal, including a negative one,
            ' is stored and written as given.
            Me._Value = value
        End Set
    End Property

    ''' <summary>
    ''' The description asks for three-letter codes, but this property takes any string. Neither the
    ''' setter nor the serializer checks it, so callers must supply a valid code themselves.
    ''' </summary>
    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000001-SC2</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Amount Currency. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The currency of the amount.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Amount Currency</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identification</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType> <ccts:UsageRule xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Reference UNECE Rec 9, using 3-letter alphabetic codes.</ccts:UsageRule>")>
    <XmlAttribute("currencyID")>
    Public Property CurrencyId() As String
        Get
            Return Me._CurrencyId
        End Get
        Set(value As String)
            ' Stores the string as given, without trimming or case changes, so the attribute text
            ' on output matches exactly what was assigned or read.
            Me._CurrencyId = value
        End Set
    End Property

    ''' <summary>
    ''' The XML attribute name differs from the property name. Renaming the property is harmless,
    ''' but changing the attribute string stops existing documents from filling this value.
    ''' </summary>
    <Description("<ccts:UniqueID xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">UNDT000001-SC3</ccts:UniqueID> <ccts:CategoryCode xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">SC</ccts:CategoryCode> <ccts:DictionaryEntryName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Amount Currency. Code List Version. Identifier</ccts:DictionaryEntryName> <ccts:Definition xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">The VersionID of the UN/ECE Rec9 code list.</ccts:Definition> <ccts:ObjectClass xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Amount Currency</ccts:ObjectClass> <ccts:PropertyTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Code List Version</ccts:PropertyTermName> <ccts:RepresentationTermName xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">Identifier</ccts:RepresentationTermName> <ccts:PrimitiveType xmlns:ccts=""urn:un:unece:uncefact:documentation:2"">string</ccts:PrimitiveType>")>
    <XmlAttribute("currencyCodeListVersionID")>
    Public Property CurrencyCodeListVersionId() As String
        Get
            Return Me._CurrencyCodeListVersionId
        End Get
        Set(value As String)
            ' As with the currency, a null here drops the attribute on output, and a document
            ' without the attribute reads back as null.
            Me._CurrencyCodeListVersionId = value
        End Set
    End Property

End Class
