' Maps the UBL GoodsItem aggregate to a class that XmlSerializer reads and writes. It holds 24
' single-valued leaf elements in the CommonBasicComponents-2 namespace, seven single nested
' aggregates and nine repeating lists. The constructor creates every list once, and each list is
' exposed through a getter with a private setter, so callers fill it with Add instead of replacing
' it. Each list has a read-only Specified flag that compares its Count with zero, and the
' serializer uses this flag to leave out empty lists. ContainedGoodsItem holds further
' GoodsItemType objects, so goods items can nest inside one another.
Imports System.ComponentModel.DataAnnotations
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

''' <summary>
''' The three XmlInclude entries register ContainedGoodsItem, GoodsItem and ReferencedGoodsItem with
''' the serializer. An instance of one of these classes can then be stored wherever GoodsItemType is
''' declared, for example inside ContainedGoodsItem. It is written with an xsi:type attribute and
''' read back as that class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("GoodsItemType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContainedGoodsItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GoodsItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReferencedGoodsItem))>  _
Public Class GoodsItemType
    
    ''' <summary>
    ''' Single-valued backing fields like this one stay Nothing until they are set, and the
    ''' serializer omits the element while they are Nothing.
    ''' </summary>
    Private _Id As IdType
    
    Private _SequenceNumberId As SequenceNumberIdType
    
    ''' <summary>
    ''' The constructor assigns this field, and the public Description getter hands out the same
    ''' instance, so anything a caller adds lands directly here.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _description As Collection(Of DescriptionType)
    
    Private _HazardousRiskIndicator As HazardousRiskIndicatorType
    
    Private _DeclaredCustomsValueAmount As DeclaredCustomsValueAmountType
    
    Private _DeclaredForCarriageValueAmount As DeclaredForCarriageValueAmountType
    
    Private _DeclaredStatisticsValueAmount As DeclaredStatisticsValueAmountType
    
    Private _FreeOnBoardValueAmount As FreeOnBoardValueAmountType
    
    Private _InsuranceValueAmount As InsuranceValueAmountType
    
    Private _ValueAmount As ValueAmountType
    
    Private _GrossWeightMeasure As GrossWeightMeasureType
    
    Private _NetWeightMeasure As NetWeightMeasureType
    
    Private _NetNetWeightMeasure As NetNetWeightMeasureType
    
    Private _ChargeableWeightMeasure As ChargeableWeightMeasureType
    
    Private _GrossVolumeMeasure As GrossVolumeMeasureType
    
    Private _NetVolumeMeasure As NetVolumeMeasureType
    
    Private _Quantity As QuantityType
    
    Private _PreferenceCriterionCode As PreferenceCriterionCodeType
    
    Private _RequiredCustomsId As RequiredCustomsIdType
    
    Private _CustomsStatusCode As CustomsStatusCodeType
    
    Private _CustomsTariffQuantity As CustomsTariffQuantityType
    
    Private _CustomsImportClassifiedIndicator As CustomsImportClassifiedIndicatorType
    
    Private _ChargeableQuantity As ChargeableQuantityType
    
    Private _ReturnableQuantity As ReturnableQuantityType
    
    Private _TraceId As TraceIdType
    
    ''' <summary>
    ''' None of these list fields is serialized itself; the public property with the same name
    ''' carries the XML mapping for each list.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _item As Collection(Of ItemType)
    
    <XmlIgnoreAttribute()>
    Private _goodsItemContainer As Collection(Of GoodsItemContainerType)
    
    <XmlIgnoreAttribute()>
    Private _freightAllowanceCharge As Collection(Of AllowanceChargeType)
    
    <XmlIgnoreAttribute()>
    Private _invoiceLine As Collection(Of InvoiceLineType)
    
    <XmlIgnoreAttribute()>
    Private _temperature As Collection(Of TemperatureType)
    
    ''' <summary>
    ''' This list is typed as the base GoodsItemType, which lets both the registered derived classes
    ''' and plain nested goods items sit in it.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _containedGoodsItem As Collection(Of GoodsItemType)
    
    Private _OriginAddress As AddressType
    
    Private _Delivery As DeliveryType
    
    Private _Pickup As PickupType
    
    Private _Despatch As DespatchType
    
    <XmlIgnoreAttribute()>
    Private _measurementDimension As Collection(Of DimensionType)
    
    <XmlIgnoreAttribute()>
    Private _containingPackage As Collection(Of PackageType)
    
    Private _ShipmentDocumentReference As DocumentReferenceType
    
    ''' <summary>
    ''' These bounds are separate from the repeating Temperature list: each holds at most one value
    ''' and is written as its own MinimumTemperature or MaximumTemperature element.
    ''' </summary>
    Private _MinimumTemperature As TemperatureType
    
    Private _MaximumTemperature As TemperatureType
    
    ''' <summary>
    ''' Unlike the ID on GoodsItemContainerType, this one has no Required attribute, so
    ''' DataAnnotations validation accepts a goods item that has no ID.
    ''' </summary>
    <XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    ''' <summary>
    ''' The element name given in the attribute decides the XML tag, not the property name. That is
    ''' why the tag ends in ID while the property ends in Id, and renaming the property leaves the
    ''' XML unchanged.
    ''' </summary>
    <XmlElementAttribute("SequenceNumberID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SequenceNumberId() As SequenceNumberIdType
        Get
            Return Me._SequenceNumberId
        End Get
        Set
            Me._SequenceNumberId = value
        End Set
    End Property
    
    ''' <summary>
    ''' Descriptions are written as sibling elements with no wrapper, in list order. A goods item
    ''' with two descriptions yields two consecutive Description tags.
    ''' </summary>
    <XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set
            Me._description = value
        End Set
    End Property
    
    ''' <summary>
    ''' Returns True only when at least one description is present. With zero entries, XmlSerializer
    ''' skips Description altogether, and XmlIgnore keeps the flag itself out of the XML.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Builds all nine lists so that a new object never returns Nothing from a list getter. The
    ''' Specified properties call Count without a null check. Because the setters are private, the
    ''' serializer fills each list through its getter during reading, so both depend on these lines.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me._description = New Collection(Of DescriptionType)
        Me._item = New Collection(Of ItemType)
        Me._goodsItemContainer = New Collection(Of GoodsItemContainerType)
        Me._freightAllowanceCharge = New Collection(Of AllowanceChargeType)
        Me._invoiceLine = New Collection(Of InvoiceLineType)
        Me._temperature = New Collection(Of TemperatureType)
        Me._containedGoodsItem = New Collection(Of GoodsItemType)
        Me._measurementDimension = New Collection(Of DimensionType)
        Me._containingPackage = New Collection(Of PackageType)
    End Sub
    
    ''' <summary>
    ''' Like the other single-valued members down to TraceId, this element goes into the
    ''' CommonBasicComponents-2 namespace. These members have no Specified flag, so the element is
    ''' omitted when its value is Nothing.
    ''' </summary>
    <XmlElementAttribute("HazardousRiskIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HazardousRiskIndicator() As HazardousRiskIndicatorType
        Get
            Return Me._HazardousRiskIndicator
        End Get
        Set
            Me._HazardousRiskIndicator = value
        End Set
    End Property
    
    ''' <summary>
    ''' This amount and the other value amounts that follow, through ValueAmount, are independent
    ''' properties. The class does not derive one from another or check them against each other.
    ''' </summary>
    <XmlElementAttribute("DeclaredCustomsValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DeclaredCustomsValueAmount() As DeclaredCustomsValueAmountType
        Get
            Return Me._DeclaredCustomsValueAmount
        End Get
        Set
            Me._DeclaredCustomsValueAmount = value
        End Set
    End Property
    
    <XmlElementAttribute("DeclaredForCarriageValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DeclaredForCarriageValueAmount() As DeclaredForCarriageValueAmountType
        Get
            Return Me._DeclaredForCarriageValueAmount
        End Get
        Set
            Me._DeclaredForCarriageValueAmount = value
        End Set
    End Property
    
    <XmlElementAttribute("DeclaredStatisticsValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DeclaredStatisticsValueAmount() As DeclaredStatisticsValueAmountType
        Get
            Return Me._DeclaredStatisticsValueAmount
        End Get
        Set
            Me._DeclaredStatisticsValueAmount = value
        End Set
    End Property
    
    <XmlElementAttribute("FreeOnBoardValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FreeOnBoardValueAmount() As FreeOnBoardValueAmountType
        Get
            Return Me._FreeOnBoardValueAmount
        End Get
        Set
            Me._FreeOnBoardValueAmount = value
        End Set
    End Property
    
    <XmlElementAttribute("InsuranceValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property InsuranceValueAmount() As InsuranceValueAmountType
        Get
            Return Me._InsuranceValueAmount
        End Get
        Set
            Me._InsuranceValueAmount = value
        End Set
    End Property
    
    <XmlElementAttribute("ValueAmount", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValueAmount() As ValueAmountType
        Get
            Return Me._ValueAmount
        End Get
        Set
            Me._ValueAmount = value
        End Set
    End Property
    
    ''' <summary>
    ''' Weight and volume measures are stored exactly as assigned. No unit conversion or comparison
    ''' between gross, net and chargeable figures happens here.
    ''' </summary>
    <XmlElementAttribute("GrossWeightMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property GrossWeightMeasure() As GrossWeightMeasureType
        Get
            Return Me._GrossWeightMeasure
        End Get
        Set
            Me._GrossWeightMeasure = value
        End Set
    End Property
    
    <XmlElementAttribute("NetWeightMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetWeightMeasure() As NetWeightMeasureType
        Get
            Return Me._NetWeightMeasure
        End Get
        Set
            Me._NetWeightMeasure = value
        End Set
    End Property
    
    <XmlElementAttribute("NetNetWeightMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetNetWeightMeasure() As NetNetWeightMeasureType
        Get
            Return Me._NetNetWeightMeasure
        End Get
        Set
            Me._NetNetWeightMeasure = value
        End Set
    End Property
    
    <XmlElementAttribute("ChargeableWeightMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ChargeableWeightMeasure() As ChargeableWeightMeasureType
        Get
            Return Me._ChargeableWeightMeasure
        End Get
        Set
            Me._ChargeableWeightMeasure = value
        End Set
    End Property
    
    <XmlElementAttribute("GrossVolumeMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property GrossVolumeMeasure() As GrossVolumeMeasureType
        Get
            Return Me._GrossVolumeMeasure
        End Get
        Set
            Me._GrossVolumeMeasure = value
        End Set
    End Property
    
    <XmlElementAttribute("NetVolumeMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetVolumeMeasure() As NetVolumeMeasureType
        Get
            Return Me._NetVolumeMeasure
        End Get
        Set
            Me._NetVolumeMeasure = value
        End Set
    End Property
    
    ''' <summary>
    ''' Quantity, CustomsTariffQuantity, ChargeableQuantity and ReturnableQuantity each have their
    ''' own type and backing field, so setting one leaves the others untouched.
    ''' </summary>
    <XmlElementAttribute("Quantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Quantity() As QuantityType
        Get
            Return Me._Quantity
        End Get
        Set
            Me._Quantity = value
        End Set
    End Property
    
    <XmlElementAttribute("PreferenceCriterionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PreferenceCriterionCode() As PreferenceCriterionCodeType
        Get
            Return Me._PreferenceCriterionCode
        End Get
        Set
            Me._PreferenceCriterionCode = value
        End Set
    End Property
    
    ''' <summary>
    ''' As with SequenceNumberID and TraceID, the attribute fixes the tag as RequiredCustomsID
    ''' regardless of the property's spelling.
    ''' </summary>
    <XmlElementAttribute("RequiredCustomsID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RequiredCustomsId() As RequiredCustomsIdType
        Get
            Return Me._RequiredCustomsId
        End Get
        Set
            Me._RequiredCustomsId = value
        End Set
    End Property
    
    <XmlElementAttribute("CustomsStatusCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CustomsStatusCode() As CustomsStatusCodeType
        Get
            Return Me._CustomsStatusCode
        End Get
        Set
            Me._CustomsStatusCode = value
        End Set
    End Property
    
    <XmlElementAttribute("CustomsTariffQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CustomsTariffQuantity() As CustomsTariffQuantityType
        Get
            Return Me._CustomsTariffQuantity
        End Get
        Set
            Me._CustomsTariffQuantity = value
        End Set
    End Property
    
    <XmlElementAttribute("CustomsImportClassifiedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CustomsImportClassifiedIndicator() As CustomsImportClassifiedIndicatorType
        Get
            Return Me._CustomsImportClassifiedIndicator
        End Get
        Set
            Me._CustomsImportClassifiedIndicator = value
        End Set
    End Property
    
    <XmlElementAttribute("ChargeableQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ChargeableQuantity() As ChargeableQuantityType
        Get
            Return Me._ChargeableQuantity
        End Get
        Set
            Me._ChargeableQuantity = value
        End Set
    End Property
    
    <XmlElementAttribute("ReturnableQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReturnableQuantity() As ReturnableQuantityType
        Get
            Return Me._ReturnableQuantity
        End Get
        Set
            Me._ReturnableQuantity = value
        End Set
    End Property
    
    <XmlElementAttribute("TraceID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TraceId() As TraceIdType
        Get
            Return Me._TraceId
        End Get
        Set
            Me._TraceId = value
        End Set
    End Property
    
    ''' <summary>
    ''' This member, like the other aggregate members from here on, has no Namespace argument. Its
    ''' element therefore takes the CommonAggregateComponents-2 namespace declared on the class
    ''' rather than the basic-components namespace used above.
    ''' </summary>
    <XmlElementAttribute("Item")>
    Public Property Item() As Collection(Of ItemType)
        Get
            Return Me._item
        End Get
        Private Set
            Me._item = value
        End Set
    End Property
    
    ''' <summary>
    ''' For example, after one Add to Item, Count is 1 and this returns True, so one Item element is
    ''' written. Clearing the list turns it back to False.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property ItemSpecified() As Boolean
        Get
            Return Me.Item.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Entries are GoodsItemContainerType objects, whose own TransportEquipment list follows the
    ''' same pattern of creation in the constructor and a Count-based Specified flag.
    ''' </summary>
    <XmlElementAttribute("GoodsItemContainer")>
    Public Property GoodsItemContainer() As Collection(Of GoodsItemContainerType)
        Get
            Return Me._goodsItemContainer
        End Get
        Private Set
            Me._goodsItemContainer = value
        End Set
    End Property
    
    ''' <summary>
    ''' False for an empty list, so no GoodsItemContainer element appears in the output.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property GoodsItemContainerSpecified() As Boolean
        Get
            Return Me.GoodsItemContainer.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Entries use the general AllowanceChargeType; only the element name FreightAllowanceCharge
    ''' marks them as freight charges in the XML.
    ''' </summary>
    <XmlElementAttribute("FreightAllowanceCharge")>
    Public Property FreightAllowanceCharge() As Collection(Of AllowanceChargeType)
        Get
            Return Me._freightAllowanceCharge
        End Get
        Private Set
            Me._freightAllowanceCharge = value
        End Set
    End Property
    
    ''' <summary>
    ''' An empty list reports False, and the serializer then writes no FreightAllowanceCharge
    ''' element.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property FreightAllowanceChargeSpecified() As Boolean
        Get
            Return Me.FreightAllowanceCharge.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Invoice lines are kept as whole InvoiceLineType objects, so each entry is serialized with
    ''' all of its own content nested inside this goods item.
    ''' </summary>
    <XmlElementAttribute("InvoiceLine")>
    Public Property InvoiceLine() As Collection(Of InvoiceLineType)
        Get
            Return Me._invoiceLine
        End Get
        Private Set
            Me._invoiceLine = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reports whether any invoice line was added; an empty list gives False, and no InvoiceLine
    ''' element is written.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property InvoiceLineSpecified() As Boolean
        Get
            Return Me.InvoiceLine.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Holds any number of readings, written as repeated Temperature elements, independent of the
    ''' single MinimumTemperature and MaximumTemperature values.
    ''' </summary>
    <XmlElementAttribute("Temperature")>
    Public Property Temperature() As Collection(Of TemperatureType)
        Get
            Return Me._temperature
        End Get
        Private Set
            Me._temperature = value
        End Set
    End Property
    
    ''' <summary>
    ''' False while no reading has been added, so the Temperature elements are skipped.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property TemperatureSpecified() As Boolean
        Get
            Return Me.Temperature.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Each entry is a full GoodsItemType with its own nine lists, so serializing a goods item
    ''' walks the whole nested tree. The tree must have no cycles: an entry that leads back to an
    ''' ancestor makes XmlSerializer fail.
    ''' </summary>
    <XmlElementAttribute("ContainedGoodsItem")>
    Public Property ContainedGoodsItem() As Collection(Of GoodsItemType)
        Get
            Return Me._containedGoodsItem
        End Get
        Private Set
            Me._containedGoodsItem = value
        End Set
    End Property
    
    ''' <summary>
    ''' Reports False for a goods item with no nested items, which ends the recursive walk at that
    ''' level.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property ContainedGoodsItemSpecified() As Boolean
        Get
            Return Me.ContainedGoodsItem.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' This aggregate and the Delivery, Pickup and Despatch members below hold one object each,
    ''' with no Specified flag; a value of Nothing omits the element.
    ''' </summary>
    <XmlElementAttribute("OriginAddress")>
    Public Property OriginAddress() As AddressType
        Get
            Return Me._OriginAddress
        End Get
        Set
            Me._OriginAddress = value
        End Set
    End Property
    
    <XmlElementAttribute("Delivery")>
    Public Property Delivery() As DeliveryType
        Get
            Return Me._Delivery
        End Get
        Set
            Me._Delivery = value
        End Set
    End Property
    
    <XmlElementAttribute("Pickup")>
    Public Property Pickup() As PickupType
        Get
            Return Me._Pickup
        End Get
        Set
            Me._Pickup = value
        End Set
    End Property
    
    <XmlElementAttribute("Despatch")>
    Public Property Despatch() As DespatchType
        Get
            Return Me._Despatch
        End Get
        Set
            Me._Despatch = value
        End Set
    End Property
    
    ''' <summary>
    ''' Dimensions are a list, so several measurements can be recorded for one goods item, each
    ''' written as a MeasurementDimension element in list order.
    ''' </summary>
    <XmlElementAttribute("MeasurementDimension")>
    Public Property MeasurementDimension() As Collection(Of DimensionType)
        Get
            Return Me._measurementDimension
        End Get
        Private Set
            Me._measurementDimension = value
        End Set
    End Property
    
    ''' <summary>
    ''' False for an empty list, in which case no MeasurementDimension element is written.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property MeasurementDimensionSpecified() As Boolean
        Get
            Return Me.MeasurementDimension.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' Lists the packages that hold this goods item, written as repeated ContainingPackage
    ''' elements.
    ''' </summary>
    <XmlElementAttribute("ContainingPackage")>
    Public Property ContainingPackage() As Collection(Of PackageType)
        Get
            Return Me._containingPackage
        End Get
        Private Set
            Me._containingPackage = value
        End Set
    End Property
    
    ''' <summary>
    ''' An empty list gives False, which keeps ContainingPackage out of the output.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property ContainingPackageSpecified() As Boolean
        Get
            Return Me.ContainingPackage.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' A single reference object; unlike the lists, it is not created in the constructor and stays
    ''' Nothing until assigned.
    ''' </summary>
    <XmlElementAttribute("ShipmentDocumentReference")>
    Public Property ShipmentDocumentReference() As DocumentReferenceType
        Get
            Return Me._ShipmentDocumentReference
        End Get
        Set
            Me._ShipmentDocumentReference = value
        End Set
    End Property
    
    ''' <summary>
    ''' Stored independently of MaximumTemperature; the class does not check that the minimum lies
    ''' below the maximum.
    ''' </summary>
    <XmlElementAttribute("MinimumTemperature")>
    Public Property MinimumTemperature() As TemperatureType
        Get
            Return Me._MinimumTemperature
        End Get
        Set
            Me._MinimumTemperature = value
        End Set
    End Property
    
    ''' <summary>
    ''' Like MinimumTemperature, it starts as Nothing and produces no element until a value is
    ''' assigned.
    ''' </summary>
    <XmlElementAttribute("MaximumTemperature")>
    Public Property MaximumTemperature() As TemperatureType
        Get
            Return Me._MaximumTemperature
        End Get
        Set
            Me._MaximumTemperature = value
        End Set
    End Property
End Class
