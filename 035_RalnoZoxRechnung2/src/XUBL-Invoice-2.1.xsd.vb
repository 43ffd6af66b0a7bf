Imports System.Xml.Serialization

''' <summary>
''' Details of a simple shipment
''' </summary>
''' <remarks>
''' <ccts:UN_CEFACT_NDR_Section>03a
'''           </ccts:UN_CEFACT_NDR_Section>
''' 
''' </remarks>
<System.SerializableAttribute()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<System.Xml.Serialization.XmlTypeAttribute("ShipmentType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<System.Diagnostics.DebuggerStepThroughAttribute()>
<System.ComponentModel.DesignerCategoryAttribute("code")>
<System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsolidatedShipment))>
<System.Xml.Serialization.XmlIncludeAttribute(GetType(ReferencedShipment))>
<System.Xml.Serialization.XmlIncludeAttribute(GetType(ReportedShipment))>
<System.Xml.Serialization.XmlIncludeAttribute(GetType(Shipment))>
Public Class ShipmentType

    ''' <summary>
    ''' Maps the UBL ShipmentType. The XmlInclude entries for ConsolidatedShipment,
    ''' ReferencedShipment, ReportedShipment and Shipment let XmlSerializer accept those
    ''' subclasses wherever a ShipmentType is declared. A new subclass also needs its own
    ''' XmlInclude, or serializing it through a ShipmentType member throws
    ''' InvalidOperationException. A single-valued member left Nothing writes no element at all.
    ''' An empty collection is held back by its Specified property further down.
    ''' </summary>
    Private _Id As IdType

    Private _ShippingPriorityLevelCode As ShippingPriorityLevelCodeType

    Private _HandlingCode As HandlingCodeType

    ''' <summary>
    ''' Each collection is created here, and its property setter is private, so XmlSerializer
    ''' fills it during reading by taking the getter and calling Add on this instance. The
    ''' Specified getters also read Count straight off these fields. Without the initializer,
    ''' both reading XML and writing it would hit a null collection.
    ''' </summary>
    <XmlIgnore>
    Private _handlingInstructions As System.Collections.ObjectModel.Collection(Of HandlingInstructionsType) = New System.Collections.ObjectModel.Collection(Of HandlingInstructionsType)()

    <XmlIgnore>
    Private _information As System.Collections.ObjectModel.Collection(Of InformationType) = New System.Collections.ObjectModel.Collection(Of InformationType)()

    ''' <summary>
    ''' No rule ties the weights together. A net weight larger than the gross weight, or a
    ''' missing gross weight beside a set net weight, is written exactly as given.
    ''' </summary>
    Private _GrossWeightMeasure As GrossWeightMeasureType

    Private _NetWeightMeasure As NetWeightMeasureType

    Private _NetNetWeightMeasure As NetNetWeightMeasureType

    ''' <summary>
    ''' The gross and net volumes are also independent values. Nothing here converts units or
    ''' compares one with the other.
    ''' </summary>
    Private _GrossVolumeMeasure As GrossVolumeMeasureType

    Private _NetVolumeMeasure As NetVolumeMeasureType

    ''' <summary>
    ''' These totals are stored values and are never computed from the GoodsItem or
    ''' TransportHandlingUnit collections. With three GoodsItem entries and
    ''' TotalGoodsItemQuantity left Nothing, the output has three GoodsItem elements and no
    ''' total.
    ''' </summary>
    Private _TotalGoodsItemQuantity As TotalGoodsItemQuantityType

    Private _TotalTransportHandlingUnitQuantity As TotalTransportHandlingUnitQuantityType

    Private _InsuranceValueAmount As InsuranceValueAmountType

    Private _DeclaredCustomsValueAmount As DeclaredCustomsValueAmountType

    Private _DeclaredForCarriageValueAmount As DeclaredForCarriageValueAmountType

    Private _DeclaredStatisticsValueAmount As DeclaredStatisticsValueAmountType

    Private _FreeOnBoardValueAmount As FreeOnBoardValueAmountType

    <XmlIgnore>
    Private _specialInstructions As System.Collections.ObjectModel.Collection(Of SpecialInstructionsType) = New System.Collections.ObjectModel.Collection(Of SpecialInstructionsType)()

    <XmlIgnore>
    Private _deliveryInstructions As System.Collections.ObjectModel.Collection(Of DeliveryInstructionsType) = New System.Collections.ObjectModel.Collection(Of DeliveryInstructionsType)()

    Private _SplitConsignmentIndicator As SplitConsignmentIndicatorType

    ''' <summary>
    ''' ConsignmentQuantity is set on its own and is not kept in step with Consignment.Count.
    ''' Both are written as given, even when they disagree.
    ''' </summary>
    Private _ConsignmentQuantity As ConsignmentQuantityType

    <XmlIgnore>
    Private _consignment As System.Collections.ObjectModel.Collection(Of ConsignmentType) = New System.Collections.ObjectModel.Collection(Of ConsignmentType)()

    <XmlIgnore>
    Private _goodsItem As System.Collections.ObjectModel.Collection(Of GoodsItemType) = New System.Collections.ObjectModel.Collection(Of GoodsItemType)()

    <XmlIgnore>
    Private _shipmentStage As System.Collections.ObjectModel.Collection(Of ShipmentStageType) = New System.Collections.ObjectModel.Collection(Of ShipmentStageType)()

    Private _Delivery As DeliveryType

    <XmlIgnore>
    Private _transportHandlingUnit As System.Collections.ObjectModel.Collection(Of TransportHandlingUnitType) = New System.Collections.ObjectModel.Collection(Of TransportHandlingUnitType)()

    ''' <summary>
    ''' ReturnAddress and OriginAddress share AddressType and differ only by element name.
    ''' XmlSerializer keeps no object references. One instance assigned to both is written
    ''' twice, and reading it back gives two separate objects.
    ''' </summary>
    Private _ReturnAddress As AddressType

    Private _OriginAddress As AddressType

    ''' <summary>
    ''' The two port locations are separate LocationType values. Setting one does not require or
    ''' fill in the other.
    ''' </summary>
    Private _FirstArrivalPortLocation As LocationType

    Private _LastExitPortLocation As LocationType

    Private _ExportCountry As CountryType

    <XmlIgnore>
    Private _freightAllowanceCharge As System.Collections.ObjectModel.Collection(Of AllowanceChargeType) = New System.Collections.ObjectModel.Collection(Of AllowanceChargeType)()

    ''' <summary>
    ''' An identifier for the shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Details
    ''' </ccts:DictionaryEntryName>
    ''' <ccts:Example>S2346475693</ccts:Example>
    ''' 
    ''' </remarks>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id As IdType
        Get
            ' Required is only checked where DataAnnotations validation is run on this object.
            ' XmlSerializer ignores it. A null Id is serialized by leaving out the ID element,
            ' without any error.
            Return Me._Id
        End Get
        Set(value As IdType)
            ' Accepts Nothing. Whether a shipment without an ID is rejected depends on
            ' validation done outside this class.
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' An expression of the relative priority of this shipment compared to other shipments from the same shipper, expressed by a list of allowed values assigned by the shipper.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment. Shipping_Priority_Level_Code</ccts:DictionaryEntryName>
    ''' <ccts:Example>01, 02, 03, or any code assigned by the shipper</ccts:Example>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("ShippingPriorityLevelCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ShippingPriorityLevelCode As ShippingPriorityLevelCodeType
        Get
            Return Me._ShippingPriorityLevelCode
        End Get
        Set(value As ShippingPriorityLevelCodeType)
            Me._ShippingPriorityLevelCode = value
        End Set
    End Property

    ''' <summary>
    ''' A coded indicator used to instruct the transportation service and all handlers of the shipment of the special care, conditions, or processes required. These can be expressed by a code list including, but not limited to, Shipment Handling Code and Transport Service Priority Code.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment. Handling_ Code</ccts:DictionaryEntryName>
    ''' <ccts:Example>Fragile, Dangerous goods</ccts:Example>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("HandlingCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HandlingCode As HandlingCodeType
        Get
            Return Me._HandlingCode
        End Get
        Set(value As HandlingCodeType)
            Me._HandlingCode = value
        End Set
    End Property

    ''' <summary>
    ''' Free-form text to instruct the transportation service and all handlers of any special care, condition, or processes required for this shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment. Handling_ Instructions</ccts:DictionaryEntryName>
    ''' <ccts:Example>
    '''             Load center of gravity on bridge
    '''             Stack two high on pallets
    '''             Keep away from sunlight
    '''             Refrigerate
    '''             Handle with care/this side up
    '''           
    ''' </ccts:Example>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("HandlingInstructions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HandlingInstructions As System.Collections.ObjectModel.Collection(Of HandlingInstructionsType)
        Get
            ' XmlElement on a collection writes each item as a sibling element, with no
            ' wrapper element around them. Two entries give two HandlingInstructions elements
            ' in a row, in the CommonBasicComponents-2 namespace.
            Return Me._handlingInstructions
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of HandlingInstructionsType))
            ' Private, so callers change the contents through Add, Remove or Clear and cannot
            ' replace or null the collection. The Specified getter depends on that.
            Me._handlingInstructions = value
        End Set
    End Property

    ''' <summary>
    ''' A section for free-form text with additional information about the shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Shipment Information</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("Information", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Information As System.Collections.ObjectModel.Collection(Of InformationType)
        Get
            ' Same pattern as HandlingInstructions. With zero entries, no Information element
            ' is written.
            Return Me._information
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of InformationType))
            Me._information = value
        End Set
    End Property

    ''' <summary>
    ''' A measure of the total weight of the shipment including the contained goods and total packaging that is sent in one movement. This quantity is generally used for billing purposes and may not be proportional to the size or volume of the shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Gross Weight Measure</ccts:DictionaryEntryName>
    ''' <ccts:DefinitionQualifier>GROSS</ccts:DefinitionQualifier>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("GrossWeightMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property GrossWeightMeasure As GrossWeightMeasureType
        Get
            ' The scalar measures and amounts name the CommonBasicComponents-2 namespace
            ' explicitly. Dropping that argument would put the element in this type's
            ' aggregate namespace, where UBL does not expect it.
            Return Me._GrossWeightMeasure
        End Get
        Set(value As GrossWeightMeasureType)
            Me._GrossWeightMeasure = value
        End Set
    End Property

    ''' <summary>
    ''' A measure of the total weight of the shipment including the contained goods but excluding any packaging. This quantity is generally used for customs purposes.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Net Weight Measure</ccts:DictionaryEntryName>
    ''' <ccts:DefinitionQualifier>NET</ccts:DefinitionQualifier>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("NetWeightMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetWeightMeasure As NetWeightMeasureType
        Get
            Return Me._NetWeightMeasure
        End Get
        Set(value As NetWeightMeasureType)
            Me._NetWeightMeasure = value
        End Set
    End Property

    ''' <summary>
    ''' A measure of the total weight of the shipment including the contained goods but excluding any packaging or dunnage.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Net Net Weight Measure</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("NetNetWeightMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetNetWeightMeasure As NetNetWeightMeasureType
        Get
            Return Me._NetNetWeightMeasure
        End Get
        Set(value As NetNetWeightMeasureType)
            Me._NetNetWeightMeasure = value
        End Set
    End Property

    ''' <summary>
    ''' A measure of the volume of the shipment including the contained goods and total packaging that is sent in one movement.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Gross Volume Measure</ccts:DictionaryEntryName>
    ''' <ccts:DefinitionQualifier>GROSS</ccts:DefinitionQualifier>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("GrossVolumeMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property GrossVolumeMeasure As GrossVolumeMeasureType
        Get
            Return Me._GrossVolumeMeasure
        End Get
        Set(value As GrossVolumeMeasureType)
            Me._GrossVolumeMeasure = value
        End Set
    End Property

    ''' <summary>
    ''' A measure of the volume of the shipment including the contained goods but excluding any packaging.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Net Volume Measure</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("NetVolumeMeasure", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetVolumeMeasure As NetVolumeMeasureType
        Get
            Return Me._NetVolumeMeasure
        End Get
        Set(value As NetVolumeMeasureType)
            Me._NetVolumeMeasure = value
        End Set
    End Property

    ''' <summary>
    ''' The total number of goods items in the shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Total_ Goods_ Item_ Quantity</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("TotalGoodsItemQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TotalGoodsItemQuantity As TotalGoodsItemQuantityType
        Get
            ' Read back exactly as the XML states it. Nothing compares it with the number of
            ' GoodsItem elements that were read.
            Return Me._TotalGoodsItemQuantity
        End Get
        Set(value As TotalGoodsItemQuantityType)
            Me._TotalGoodsItemQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' The total number of loading units in the shipment that is sent in one movement to its destination.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Total_ Transport Handling Unit_ Quantity</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("TotalTransportHandlingUnitQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TotalTransportHandlingUnitQuantity As TotalTransportHandlingUnitQuantityType
        Get
            Return Me._TotalTransportHandlingUnitQuantity
        End Get
        Set(value As TotalTransportHandlingUnitQuantityType)
            Me._TotalTransportHandlingUnitQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' The value amount of the insurance for this shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Insurance_ Value_ Amount</ccts:DictionaryEntryName>
    ''' <ccts:Example>1000</ccts:Example>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("InsuranceValueAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property InsuranceValueAmount As InsuranceValueAmountType
        Get
            ' Each value amount is its own optional element. Setting one does not imply that
            ' any other must be present.
            Return Me._InsuranceValueAmount
        End Get
        Set(value As InsuranceValueAmountType)
            Me._InsuranceValueAmount = value
        End Set
    End Property

    ''' <summary>
    ''' The declared value amount of the customs on this shipment. Also known as Attestation Of Value.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Declared_ Customs_ Value Amount</ccts:DictionaryEntryName>
    ''' <ccts:Example>20</ccts:Example>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("DeclaredCustomsValueAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DeclaredCustomsValueAmount As DeclaredCustomsValueAmountType
        Get
            Return Me._DeclaredCustomsValueAmount
        End Get
        Set(value As DeclaredCustomsValueAmountType)
            Me._DeclaredCustomsValueAmount = value
        End Set
    End Property

    ''' <summary>
    ''' The value amount of the carriage for this shipment that will be declared on the shipping document.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Declared_ For_ Carriage Value Amount</ccts:DictionaryEntryName>
    ''' <ccts:Example>NVD</ccts:Example>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("DeclaredForCarriageValueAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DeclaredForCarriageValueAmount As DeclaredForCarriageValueAmountType
        Get
            Return Me._DeclaredForCarriageValueAmount
        End Get
        Set(value As DeclaredForCarriageValueAmountType)
            Me._DeclaredForCarriageValueAmount = value
        End Set
    End Property

    ''' <summary>
    ''' The declared value amount of the statistics on this shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Declared_ Statistics_ Value Amount</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("DeclaredStatisticsValueAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DeclaredStatisticsValueAmount As DeclaredStatisticsValueAmountType
        Get
            Return Me._DeclaredStatisticsValueAmount
        End Get
        Set(value As DeclaredStatisticsValueAmountType)
            Me._DeclaredStatisticsValueAmount = value
        End Set
    End Property

    ''' <summary>
    ''' The monetary value assigned to goods to be shipped, expressed in a shipment-based currency, for determination of transportation and customs charges despite any other valuation (e.g., disputed claims, commercial valuations).
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Freight on Board Value Amount</ccts:DictionaryEntryName>
    ''' <ccts:Example>100.24</ccts:Example>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("FreeOnBoardValueAmount", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FreeOnBoardValueAmount As FreeOnBoardValueAmountType
        Get
            Return Me._FreeOnBoardValueAmount
        End Get
        Set(value As FreeOnBoardValueAmountType)
            Me._FreeOnBoardValueAmount = value
        End Set
    End Property

    ''' <summary>
    ''' Free-form text pertinent to the handling of the shipment by the carrier.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Special_ Instructions</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("SpecialInstructions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SpecialInstructions As System.Collections.ObjectModel.Collection(Of SpecialInstructionsType)
        Get
            ' Free text for the carrier. It is written as repeated SpecialInstructions
            ' siblings and left out while empty.
            Return Me._specialInstructions
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of SpecialInstructionsType))
            Me._specialInstructions = value
        End Set
    End Property

    ''' <summary>
    ''' free-form text to instruct the recipient of any special delivery instructions regarding this shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ Delivery. Instructions</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("DeliveryInstructions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DeliveryInstructions As System.Collections.ObjectModel.Collection(Of DeliveryInstructionsType)
        Get
            ' Kept apart from SpecialInstructions and serialized under its own element name,
            ' even when the text is the same.
            Return Me._deliveryInstructions
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of DeliveryInstructionsType))
            Me._deliveryInstructions = value
        End Set
    End Property

    ''' <summary>
    ''' An identifier for the situation where goods are being delivered from a Consignor to more than one Consignee on the same transport resource.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Split_ Consignment Indicator</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("SplitConsignmentIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SplitConsignmentIndicator As SplitConsignmentIndicatorType
        Get
            ' Optional. Left Nothing, no SplitConsignmentIndicator element is written at all.
            Return Me._SplitConsignmentIndicator
        End Get
        Set(value As SplitConsignmentIndicatorType)
            Me._SplitConsignmentIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' The total number of consignments to be conveyed in this Shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ Consignment. Quantity</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("ConsignmentQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ConsignmentQuantity As ConsignmentQuantityType
        Get
            Return Me._ConsignmentQuantity
        End Get
        Set(value As ConsignmentQuantityType)
            Me._ConsignmentQuantity = value
        End Set
    End Property

    ''' <summary>
    ''' The aggregate of goods, possibly under more than one contract for transportation of goods or other means of conveyance, from one Consignor to one Consignee.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("Consignment")>
    Public Property Consignment As System.Collections.ObjectModel.Collection(Of ConsignmentType)
        Get
            ' From here on the XmlElement attributes name no namespace. These elements take
            ' this type's CommonAggregateComponents-2 namespace, which is where UBL places
            ' aggregate children such as Consignment. Adding the basic-components namespace
            ' would break schema matching.
            Return Me._consignment
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of ConsignmentType))
            Me._consignment = value
        End Set
    End Property

    ''' <summary>
    ''' A section for all goods to be shipped. All goods in one Goods_ Item share common properties to be shipped within a Shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ Goods Item</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("GoodsItem")>
    Public Property GoodsItem As System.Collections.ObjectModel.Collection(Of GoodsItemType)
        Get
            ' Each GoodsItemType is written as its own GoodsItem element, in collection order.
            ' The order of Add calls is the order in the output.
            Return Me._goodsItem
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of GoodsItemType))
            Me._goodsItem = value
        End Set
    End Property

    ''' <summary>
    ''' The contract under which the transport providers(s) will transport the goods.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("ShipmentStage")>
    Public Property ShipmentStage As System.Collections.ObjectModel.Collection(Of ShipmentStageType)
        Get
            ' Stages are written in collection order. Any meaning that order carries depends
            ' on how callers fill the collection.
            Return Me._shipmentStage
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of ShipmentStageType))
            Me._shipmentStage = value
        End Set
    End Property

    ''' <summary>
    ''' Information concerning delivery of goods to a specified location. 
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Delivery</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("Delivery")>
    Public Property Delivery As DeliveryType
        Get
            ' Only one Delivery per shipment, unlike the repeating aggregates around it.
            ' Assigning again replaces the earlier value.
            Return Me._Delivery
        End Get
        Set(value As DeliveryType)
            Me._Delivery = value
        End Set
    End Property

    ''' <summary>
    ''' A dimensionally measured packaging unit used to ship the goods between the up to 3 major locations: origin, first arrival port, and last exit port. The portion of the goods contained in this packaging unit may or may not make up a complete consignment, nor may the goods possess properties to be shipped (e.g., hazardous). Each transport handling unit may consist of goods assembled into further transport handling units (e.g., parcels) or not (e.g., a crate of unitized items carried by a truck or a container that includes any number of pallets).
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("TransportHandlingUnit")>
    Public Property TransportHandlingUnit As System.Collections.ObjectModel.Collection(Of TransportHandlingUnitType)
        Get
            ' Also written in collection order as sibling TransportHandlingUnit elements. It
            ' is not counted into TotalTransportHandlingUnitQuantity.
            Return Me._transportHandlingUnit
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of TransportHandlingUnitType))
            Me._transportHandlingUnit = value
        End Set
    End Property

    ''' <summary>
    ''' The address to which the shipment should be returned to as defined by the shipper with the understanding that they pay for the shipment.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' <ccts:DictionaryEntryName>Shipment_ 1. Return. Address</ccts:DictionaryEntryName>
    ''' 
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("ReturnAddress")>
    Public Property ReturnAddress As AddressType
        Get
            ' Optional. Nothing leaves out the ReturnAddress element. An empty AddressType
            ' instance still writes the element with whatever its own members produce.
            Return Me._ReturnAddress
        End Get
        Set(value As AddressType)
            Me._ReturnAddress = value
        End Set
    End Property

    ''' <summary>
    ''' The address of the location where the shipment is physically shipped from. It may be the seller, the manufacturer, or, where the invoicing party is also the seller and/or manufacturer, the invoicing party.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("OriginAddress")>
    Public Property OriginAddress As AddressType
        Get
            Return Me._OriginAddress
        End Get
        Set(value As AddressType)
            Me._OriginAddress = value
        End Set
    End Property

    ''' <summary>
    ''' The location where it is intended the shipment will first arrive.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("FirstArrivalPortLocation")>
    Public Property FirstArrivalPortLocation As LocationType
        Get
            ' Optional. Left Nothing, no FirstArrivalPortLocation element is written.
            Return Me._FirstArrivalPortLocation
        End Get
        Set(value As LocationType)
            Me._FirstArrivalPortLocation = value
        End Set
    End Property

    ''' <summary>
    ''' The location from which it is intended the shipment will last exit.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("LastExitPortLocation")>
    Public Property LastExitPortLocation As LocationType
        Get
            Return Me._LastExitPortLocation
        End Get
        Set(value As LocationType)
            Me._LastExitPortLocation = value
        End Set
    End Property

    ''' <summary>
    ''' An identification of the country from which the goods have to be exported.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("ExportCountry")>
    Public Property ExportCountry As CountryType
        Get
            ' Optional. Only one country can be stored. Assigning again replaces the earlier
            ' value.
            Return Me._ExportCountry
        End Get
        Set(value As CountryType)
            Me._ExportCountry = value
        End Set
    End Property

    ''' <summary>
    ''' The allowance or charge applied to a shipment reducing or increasing the amount payable. This allowance or charge is used in addition to any allowance or charge for rates that apply to goods and transport stages. These allowances or charges include discounts, rebates, freight surcharges, special handling, storage charges, clearance, dunnage, tailgate, inside pick-up, tarps, permits, trip permits, non-commodities, customs inspections or the punctuated dispute resolution thereon.
    ''' </summary>
    ''' <remarks>
    ''' <ccts:UN_CEFACT_NDR_Section>03a</ccts:UN_CEFACT_NDR_Section>
    ''' </remarks>
    <System.Xml.Serialization.XmlElementAttribute("FreightAllowanceCharge")>
    Public Property FreightAllowanceCharge As System.Collections.ObjectModel.Collection(Of AllowanceChargeType)
        Get
            ' Written under the element name FreightAllowanceCharge, with AllowanceChargeType
            ' items, in the aggregate namespace. Items come out in collection order.
            Return Me._freightAllowanceCharge
        End Get
        Private Set(value As System.Collections.ObjectModel.Collection(Of AllowanceChargeType))
            Me._freightAllowanceCharge = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer consults a public Boolean named after a member plus "Specified" to decide
    ''' whether to write that member. These getters return False for empty collections, so no
    ''' empty elements are produced. XmlIgnore stops the flags from being written as elements
    ''' themselves.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property HandlingInstructionsSpecified As Boolean
        Get
            ' One item or more writes the elements. Zero items writes nothing. With two
            ' HandlingInstructions the flag is True and two elements are written. After Clear
            ' it is False and none are written.
            Return Me.HandlingInstructions.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Read-only and derived from Count, so after deserialization the flag matches what was
    ''' actually read. Nothing has to set it.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property InformationSpecified As Boolean
        Get
            Return Me.Information.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Public ReadOnly Property SpecialInstructionsSpecified As Boolean
        Get
            Return Me.SpecialInstructions.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Public ReadOnly Property DeliveryInstructionsSpecified As Boolean
        Get
            Return Me.DeliveryInstructions.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Public ReadOnly Property ConsignmentSpecified As Boolean
        Get
            Return Me.Consignment.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Public ReadOnly Property GoodsItemSpecified As Boolean
        Get
            Return Me.GoodsItem.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Public ReadOnly Property ShipmentStageSpecified As Boolean
        Get
            Return Me.ShipmentStage.Count <> 0
        End Get
    End Property

    <XmlIgnore>
    Public ReadOnly Property TransportHandlingUnitSpecified As Boolean
        Get
            Return Me.TransportHandlingUnit.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' A new collection member needs a matching Specified property in the same form. Without
    ''' one, an empty collection gets no Specified check to hold it back, so its output is left
    ''' to XmlSerializer's default handling of an empty list.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property FreightAllowanceChargeSpecified As Boolean
        Get
            Return Me.FreightAllowanceCharge.Count <> 0
        End Get
    End Property
End Class
