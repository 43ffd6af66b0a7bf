Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

''' <summary>
''' Each XmlInclude lets the serializer accept that derived type wherever PriceType is declared,
''' writing it with xsi:type. Properties follow the schema sequence order, which the serializer
''' uses for element order, so moving a property can reorder the output.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<XmlIncludeAttribute(GetType(RalnoZo.xRechnung2.AlternativeConditionPrice))> _
<XmlIncludeAttribute(GetType(RalnoZo.xRechnung2.Price))> _
<XmlIncludeAttribute(GetType(RalnoZo.xRechnung2.TaxExclusivePrice))> _
<XmlIncludeAttribute(GetType(RalnoZo.xRechnung2.TaxInclusivePrice))> _
<XmlTypeAttribute("PriceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
Public Class PriceType
    Private _PriceAmount As PriceAmountType
    Private _BaseQuantity As BaseQuantityType
    <XmlIgnoreAttribute()> _
    Private _priceChangeReason As Collection(Of PriceChangeReasonType)
    Private _PriceTypeCode As PriceTypeCodeType
    Private _PriceTypeProperty As PriceTypeType
    Private _OrderableUnitFactorRate As OrderableUnitFactorRateType
    <XmlIgnoreAttribute()> _
    Private _validityPeriod As Collection(Of PeriodType)
    Private _PriceList As PriceListType
    <XmlIgnoreAttribute()> _
    Private _allowanceCharge As Collection(Of AllowanceChargeType)
    Private _PricingExchangeRate As ExchangeRateType
    ''' <summary>
    ''' Price per item charged by the supplier.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <XmlElementAttribute("PriceAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PriceAmount() As PriceAmountType
        Get
            Return _PriceAmount
        End Get
        Set(ByVal value As PriceAmountType)
            _PriceAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Quantity of items in the base quantity.
    ''' </summary>
    <XmlElementAttribute("BaseQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property BaseQuantity() As BaseQuantityType
        Get
            Return _BaseQuantity
        End Get
        Set(ByVal value As BaseQuantityType)
            _BaseQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' The read-only setter does not stop deserialization: the serializer calls Add on the
    ''' collection the getter returns. The constructor must therefore create the collection
    ''' first.
    ''' </summary>
    <XmlElementAttribute("PriceChangeReason", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PriceChangeReason() As Collection(Of PriceChangeReasonType)
        Get
            Return _priceChangeReason
        End Get
        Private Set(ByVal value As Collection(Of PriceChangeReasonType))
            _priceChangeReason = value
        End Set
    End Property

    ''' <summary>
    ''' The serializer checks a public Boolean named after a member plus "Specified" to decide
    ''' whether to write that member. An empty list thus writes no PriceChangeReason element.
    ''' XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    Public ReadOnly Property PriceChangeReasonSpecified() As Boolean
        Get
            ' Counts the collection without checking for Nothing. This works because the
            ' constructor always creates it and the setter is private.
            Return Me.PriceChangeReason.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' All three lists are created here so the Specified checks and deserialization both find
    ''' an existing collection. Removing one of these lines leaves that property Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _priceChangeReason = New Collection(Of PriceChangeReasonType)()
        _validityPeriod = New Collection(Of PeriodType)()
        _allowanceCharge = New Collection(Of AllowanceChargeType)()
    End Sub

    ''' <summary>
    ''' Price type coded.
    ''' </summary>
    <XmlElementAttribute("PriceTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PriceTypeCode() As PriceTypeCodeType
        Get
            Return _PriceTypeCode
        End Get
        Set(ByVal value As PriceTypeCodeType)
            _PriceTypeCode = value
        End Set
    End Property

    ''' <summary>
    ''' A textual description of the category of price applied, or not applied, to this item. A price type, printed on the invoice, would be "discount price", "sell price", "retail price" and even "crossed out price", "campaign price", etc. Another example is a WHOLESALE price, which may apply to the amounts paid by vendors.
    ''' </summary>
    <XmlElementAttribute("PriceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property PriceTypeProperty() As PriceTypeType
        Get
            Return _PriceTypeProperty
        End Get
        Set(ByVal value As PriceTypeType)
            _PriceTypeProperty = value
        End Set
    End Property

    ''' <summary>
    ''' The price include orderable unit factor rate.
    ''' </summary>
    <XmlElementAttribute("OrderableUnitFactorRate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property OrderableUnitFactorRate() As OrderableUnitFactorRateType
        Get
            Return _OrderableUnitFactorRate
        End Get
        Set(ByVal value As OrderableUnitFactorRateType)
            _OrderableUnitFactorRate = value
        End Set
    End Property

    ''' <summary>
    ''' List of validity Periods.
    ''' </summary>
    <XmlElementAttribute("ValidityPeriod")> _
    Public Property ValidityPeriod() As Collection(Of PeriodType)
        Get
            Return _validityPeriod
        End Get
        Private Set(ByVal value As Collection(Of PeriodType))
            _validityPeriod = value
        End Set
    End Property

    <XmlIgnoreAttribute()> _
    Public ReadOnly Property ValidityPeriodSpecified() As Boolean
        Get
            Return Me.ValidityPeriod.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Identifies the price list from which this price is used.
    ''' </summary>
    <XmlElementAttribute("PriceList")> _
    Public Property PriceList() As PriceListType
        Get
            Return _PriceList
        End Get
        Set(ByVal value As PriceListType)
            _PriceList = value
        End Set
    End Property

    ''' <summary>
    ''' This has no summary. Entries are written in list order as repeated AllowanceCharge
    ''' elements with no wrapper.
    ''' </summary>
    <XmlElementAttribute("AllowanceCharge")> _
    Public Property AllowanceCharge() As Collection(Of AllowanceChargeType)
        Get
            Return _allowanceCharge
        End Get
        Private Set(ByVal value As Collection(Of AllowanceChargeType))
            _allowanceCharge = value
        End Set
    End Property

    <XmlIgnoreAttribute()> _
    Public ReadOnly Property AllowanceChargeSpecified() As Boolean
        Get
            Return Me.AllowanceCharge.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' An Exchange Rate between two currencies valid for the a given price.
    ''' </summary>
    <XmlElementAttribute("PricingExchangeRate")> _
    Public Property PricingExchangeRate() As ExchangeRateType
        Get
            Return _PricingExchangeRate
        End Get
        Set(ByVal value As ExchangeRateType)
            _PricingExchangeRate = value
        End Set
    End Property
End Class

''' <summary>
''' PreviousPriceList and PriceList may appear wherever PriceListType is declared. That includes
''' PriceType.PriceList and this class's own PreviousPriceList.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<XmlIncludeAttribute(GetType(RalnoZo.xRechnung2.PreviousPriceList))> _
<XmlIncludeAttribute(GetType(RalnoZo.xRechnung2.PriceList))> _
<XmlTypeAttribute("PriceListType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
Public Class PriceListType
    Private _Id As IdType
    Private _StatusCode As StatusCodeType
    <XmlIgnoreAttribute()> _
    Private _validityPeriod As Collection(Of PeriodType)
    Private _PreviousPriceList As PriceListType
    ''' <summary>
    ''' Identifier of the price list.
    ''' </summary>
    <XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property Id() As IdType
        Get
            Return _Id
        End Get
        Set(ByVal value As IdType)
            _Id = value
        End Set
    End Property

    ''' <summary>
    ''' A code specifying the state of the price list.
    ''' </summary>
    <XmlElementAttribute("StatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property StatusCode() As StatusCodeType
        Get
            Return _StatusCode
        End Get
        Set(ByVal value As StatusCodeType)
            _StatusCode = value
        End Set
    End Property

    ''' <summary>
    ''' List of Validity Periods in which this Price List will validly apply.
    ''' </summary>
    <XmlElementAttribute("ValidityPeriod")> _
    Public Property ValidityPeriod() As Collection(Of PeriodType)
        Get
            Return _validityPeriod
        End Get
        Private Set(ByVal value As Collection(Of PeriodType))
            _validityPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Omits the ValidityPeriod elements when none are present. The constructor ensures the
    ''' collection exists.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    Public ReadOnly Property ValidityPeriodSpecified() As Boolean
        Get
            Return Me.ValidityPeriod.Count <> 0
        End Get
    End Property

    Public Sub New()
        MyBase.New()
        _validityPeriod = New Collection(Of PeriodType)()
    End Sub

    ''' <summary>
    ''' Identifies the previous price list in relation to the current one.
    ''' </summary>
    <XmlElementAttribute("PreviousPriceList")> _
    Public Property PreviousPriceList() As PriceListType
        Get
            Return _PreviousPriceList
        End Get
        Set(ByVal value As PriceListType)
            _PreviousPriceList = value
        End Set
    End Property
End Class

''' <summary>
''' TaxTotal and WithholdingTaxTotal may stand in for this type and are written with xsi:type.
''' </summary>
<Serializable()> _
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")> _
<XmlIncludeAttribute(GetType(RalnoZo.xRechnung2.TaxTotal))> _
<XmlIncludeAttribute(GetType(RalnoZo.xRechnung2.WithholdingTaxTotal))> _
<XmlTypeAttribute("TaxTotalType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
<DebuggerStepThroughAttribute()> _
<DesignerCategoryAttribute("code")> _
Public Class TaxTotalType
    Private _TaxAmount As TaxAmountType
    Private _RoundingAmount As RoundingAmountType
    Private _TaxEvidenceIndicator As TaxEvidenceIndicatorType
    Private _TaxIncludedIndicator As TaxIncludedIndicatorType
    <XmlIgnoreAttribute()> _
    Private _taxSubtotal As Collection(Of TaxSubtotalType)
    ''' <summary>
    ''' The total amount of a specific tax.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)> _
    <XmlElementAttribute("TaxAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TaxAmount() As TaxAmountType
        Get
            Return _TaxAmount
        End Get
        Set(ByVal value As TaxAmountType)
            _TaxAmount = value
        End Set
    End Property

    ''' <summary>
    ''' The rounding amount of a specific tax. Mainly used in countries using the "Cash rounding" approach (e.g. Switzerland).
    ''' </summary>
    <XmlElementAttribute("RoundingAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property RoundingAmount() As RoundingAmountType
        Get
            Return _RoundingAmount
        End Get
        Set(ByVal value As RoundingAmountType)
            _RoundingAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Indicates whether the documented tax amounts are calculated or evidenced. Mainly used for taxation in Italy.
    ''' </summary>
    <XmlElementAttribute("TaxEvidenceIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TaxEvidenceIndicator() As TaxEvidenceIndicatorType
        Get
            Return _TaxEvidenceIndicator
        End Get
        Set(ByVal value As TaxEvidenceIndicatorType)
            _TaxEvidenceIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' Indicates whether the VAT is included in pricing. Mainly used for taxation in Italy.
    ''' </summary>
    <XmlElementAttribute("TaxIncludedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TaxIncludedIndicator() As TaxIncludedIndicatorType
        Get
            Return _TaxIncludedIndicator
        End Get
        Set(ByVal value As TaxIncludedIndicatorType)
            _TaxIncludedIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' An individual tax subtotal, broken down by tax categories/rate.
    ''' </summary>
    <XmlElementAttribute("TaxSubtotal")> _
    Public Property TaxSubtotal() As Collection(Of TaxSubtotalType)
        Get
            Return _taxSubtotal
        End Get
        Set(ByVal value As Collection(Of TaxSubtotalType))
            _taxSubtotal = value
        End Set
    End Property

    ''' <summary>
    ''' Empty subtotal lists write no TaxSubtotal elements.
    ''' </summary>
    <XmlIgnoreAttribute()> _
    Public ReadOnly Property TaxSubtotalSpecified() As Boolean
        Get
            Return Me.TaxSubtotal IsNot Nothing AndAlso Me.TaxSubtotal.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The subtotal list is created up front for deserialization and for TaxSubtotalSpecified.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _taxSubtotal = New Collection(Of TaxSubtotalType)()
    End Sub
End Class
