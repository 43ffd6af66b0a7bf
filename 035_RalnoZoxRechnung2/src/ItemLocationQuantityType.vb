Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
'''  Allows for the specification of the
'''    following details:    The time it should take to deliver this particular item to a particular location.   The range of quantities which can be ordered on a price basis. The range of quantities which can be ordered at all. Whether the item to be delivered is hazardous or not, including the Identification Code to be used for indicating the fact that the item is hazardous. Factors that restrict the selection, packaging, shipment and transportation of items. The territory that the price list applies to. The deliver unit against which the price is based and in which the item is delivered. Prices that add or subtract a further amount to the base price charged. The number of items that are contained in a particular package. Prices that may depend on the purchase of another or other items.
''' </summary>
<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<DesignerCategory("code")>
<DebuggerStepThrough()>
<XmlType("ItemLocationQuantityType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlInclude(GetType(ItemLocationQuantity))>
<XmlInclude(GetType(OfferedItemLocationQuantity))>
<XmlInclude(GetType(OriginalItemLocationQuantity))>
<XmlInclude(GetType(RequiredItemLocationQuantity))>
Public Class ItemLocationQuantityType

    '''<remarks/>
    <XmlElement("LeadTimeMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LeadTimeMeasure As LeadTimeMeasureType

    '''<remarks/>
    <XmlElement("MinimumQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumQuantity As MinimumQuantityType

    '''<remarks/>
    <XmlElement("MaximumQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumQuantity As MaximumQuantityType

    '''<remarks/>
    <XmlElement("HazardousRiskIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HazardousRiskIndicator As HazardousRiskIndicatorType

    <XmlIgnore>
    Private _tradingRestrictions As Collections.ObjectModel.Collection(Of TradingRestrictionsType)

    '''<remarks/>
    <XmlElement("TradingRestrictions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TradingRestrictions As Collections.ObjectModel.Collection(Of TradingRestrictionsType)
        Get
            Return _tradingRestrictions
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of TradingRestrictionsType))
            _tradingRestrictions = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore>
    Public ReadOnly Property TradingRestrictionsSpecified As Boolean
        Get
            ' XmlSerializer writes a member only when the matching public Boolean named with
            ' Specified is True. An empty list therefore writes no TradingRestrictions element.
            ' Being read-only, this is never set while reading.
            Return Me.TradingRestrictions.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' All five collections are created here and their setters are private, so the getters never
    ''' return Nothing. The Specified checks below call Count without a null test and depend on
    ''' this.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' XmlSerializer fills a collection property by adding items to the instance the getter
        ' returns, so reading XML relies on each collection already existing.
        Me._tradingRestrictions = New Collections.ObjectModel.Collection(Of TradingRestrictionsType)()
        Me._applicableTerritoryAddress = New Collections.ObjectModel.Collection(Of AddressType)()
        Me._deliveryUnit = New Collections.ObjectModel.Collection(Of DeliveryUnitType)()
        Me._applicableTaxCategory = New Collections.ObjectModel.Collection(Of TaxCategoryType)()
        Me._allowanceCharge = New Collections.ObjectModel.Collection(Of AllowanceChargeType)()
    End Sub

    ''' <summary>
    ''' No namespace is given for this element, so it takes the aggregate components namespace of
    ''' the type, unlike the basic components above.
    ''' </summary>
    <XmlIgnore>
    Private _applicableTerritoryAddress As Collections.ObjectModel.Collection(Of AddressType)

    '''<remarks/>
    <XmlElement("ApplicableTerritoryAddress")>
    Public Property ApplicableTerritoryAddress As Collections.ObjectModel.Collection(Of AddressType)
        Get
            Return _applicableTerritoryAddress
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of AddressType))
            _applicableTerritoryAddress = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore>
    Public ReadOnly Property ApplicableTerritoryAddressSpecified As Boolean
        Get
            ' Adding one address after construction makes the element appear. Clearing the list
            ' removes it again.
            Return Me.ApplicableTerritoryAddress.Count <> 0
        End Get
    End Property

    '''<remarks/>
    <XmlElement("Price")>
    Public Property Price As PriceType

    ''' <summary>
    ''' Elements are written in the order the properties are declared, so moving a property changes
    ''' where its element appears.
    ''' </summary>
    <XmlIgnore>
    Private _deliveryUnit As Collections.ObjectModel.Collection(Of DeliveryUnitType)

    '''<remarks/>
    <XmlElement("DeliveryUnit")>
    Public Property DeliveryUnit As Collections.ObjectModel.Collection(Of DeliveryUnitType)
        Get
            Return _deliveryUnit
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of DeliveryUnitType))
            _deliveryUnit = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore>
    Public ReadOnly Property DeliveryUnitSpecified As Boolean
        Get
            ' Follows the same rule: with no delivery units, no DeliveryUnit element is written.
            Return Me.DeliveryUnit.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Private _applicableTaxCategory As Collections.ObjectModel.Collection(Of TaxCategoryType)

    '''<remarks/>
    <XmlElement("ApplicableTaxCategory")>
    Public Property ApplicableTaxCategory As Collections.ObjectModel.Collection(Of TaxCategoryType)
        Get
            Return _applicableTaxCategory
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of TaxCategoryType))
            _applicableTaxCategory = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore>
    Public ReadOnly Property ApplicableTaxCategorySpecified As Boolean
        Get
            ' With no tax categories, no ApplicableTaxCategory element is written.
            Return Me.ApplicableTaxCategory.Count <> 0
        End Get
    End Property

    '''<remarks/>
    <XmlElement("Package")>
    Public Property [Package] As PackageType

    <XmlIgnore>
    Private _allowanceCharge As Collections.ObjectModel.Collection(Of AllowanceChargeType)

    '''<remarks/>
    <XmlElement("AllowanceCharge")>
    Public Property AllowanceCharge As Collections.ObjectModel.Collection(Of AllowanceChargeType)
        Get
            Return _allowanceCharge
        End Get
        Private Set(value As Collections.ObjectModel.Collection(Of AllowanceChargeType))
            _allowanceCharge = value
        End Set
    End Property

    '''<remarks/>
    <XmlIgnore>
    Public ReadOnly Property AllowanceChargeSpecified As Boolean
        Get
            ' With no allowances or charges, no AllowanceCharge element is written.
            Return Me.AllowanceCharge.Count <> 0
        End Get
    End Property

    '''<remarks/>
    <XmlElement("DependentPriceReference")>
    Public Property DependentPriceReference As DependentPriceReferenceType

End Class
