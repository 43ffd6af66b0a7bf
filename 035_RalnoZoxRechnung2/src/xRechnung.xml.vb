' Maps one UBL transport equipment aggregate to and from XML through XmlSerializer, where each
' public property binds one child element. Scalar members hold one object each and are left out of
' the output while they are Nothing. Every repeatable member is a collection created with the
' object and exposed through a getter whose setter is private, so callers and the serializer add
' items to the instance already there instead of replacing it. Each collection has a read-only
' companion with a Specified suffix that returns True only when the collection holds at least one
' item, and the serializer checks it before writing that element. The attached and contained
' equipment lists hold objects of this same class, so equipment descriptions can nest inside one
' another.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

''' <summary>
''' The XmlInclude list tells XmlSerializer about the derived types that may appear wherever a
''' TransportEquipmentType member is declared, so instances of them are written with an xsi:type
''' marker and read back as that subtype. A new subclass that is not listed here makes serialization
''' throw when an instance of it turns up. XmlType puts the type itself in the
''' CommonAggregateComponents-2 namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute("TransportEquipmentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AttachedTransportEquipment)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContainedInTransportEquipment)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ContainingTransportEquipment)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ReferencedTransportEquipment)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SupportedTransportEquipment)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportEquipment)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsupportedTransportEquipment))>
Public Class TransportEquipmentType
    ''' <summary>
    ''' Scalar fields like this stay Nothing until assigned. XmlSerializer omits an element whose
    ''' value is Nothing, so an unset ID yields no ID element at all rather than an empty one.
    ''' </summary>
    Private _Id As IdType

    ''' <summary>
    ''' Backing list for the repeated ReferencedConsignmentID elements. It is created here, and no
    ''' shown code reassigns it, so the public getter does not return Nothing and its Count can be
    ''' read without a null check.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _referencedConsignmentId As System.Collections.ObjectModel.Collection(Of ReferencedConsignmentIdType) = New System.Collections.ObjectModel.Collection(Of ReferencedConsignmentIdType)()

    Private _TransportEquipmentTypeCode As TransportEquipmentTypeCodeType

    Private _ProviderTypeCode As ProviderTypeCodeType

    Private _OwnerTypeCode As OwnerTypeCodeType

    Private _SizeTypeCode As SizeTypeCodeType

    Private _DispositionCode As DispositionCodeType

    Private _FullnessIndicationCode As FullnessIndicationCodeType

    Private _RefrigerationOnIndicator As RefrigerationOnIndicatorType

    ''' <summary>
    ''' Free-text information lines, created up front like every other list so that the matching
    ''' Specified property can read Count straight away.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _information As System.Collections.ObjectModel.Collection(Of InformationType) = New System.Collections.ObjectModel.Collection(Of InformationType)()

    Private _ReturnabilityIndicator As ReturnabilityIndicatorType

    Private _LegalStatusIndicator As LegalStatusIndicatorType

    Private _AirFlowPercent As AirFlowPercentType

    Private _HumidityPercent As HumidityPercentType

    Private _AnimalFoodApprovedIndicator As AnimalFoodApprovedIndicatorType

    Private _HumanFoodApprovedIndicator As HumanFoodApprovedIndicatorType

    Private _DangerousGoodsApprovedIndicator As DangerousGoodsApprovedIndicatorType

    Private _RefrigeratedIndicator As RefrigeratedIndicatorType

    Private _Characteristics As CharacteristicsType

    ''' <summary>
    ''' DamageRemarks, Description and SpecialTransportRequirements are lists, so each can carry
    ''' several text entries. They are written as one element per entry.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _damageRemarks As System.Collections.ObjectModel.Collection(Of DamageRemarksType) = New System.Collections.ObjectModel.Collection(Of DamageRemarksType)()

    <XmlIgnoreAttribute()>
    Private _description As System.Collections.ObjectModel.Collection(Of DescriptionType) = New System.Collections.ObjectModel.Collection(Of DescriptionType)()

    <XmlIgnoreAttribute()>
    Private _specialTransportRequirements As System.Collections.ObjectModel.Collection(Of SpecialTransportRequirementsType) = New System.Collections.ObjectModel.Collection(Of SpecialTransportRequirementsType)()

    Private _GrossWeightMeasure As GrossWeightMeasureType

    Private _GrossVolumeMeasure As GrossVolumeMeasureType

    Private _TareWeightMeasure As TareWeightMeasureType

    Private _TrackingDeviceCode As TrackingDeviceCodeType

    Private _PowerIndicator As PowerIndicatorType

    Private _TraceId As TraceIdType

    ''' <summary>
    ''' Aggregate lists from here on use the short New Collection form. It produces the same empty
    ''' collection as the fully qualified form used above.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _measurementDimension As System.Collections.ObjectModel.Collection(Of DimensionType) = New Collection(Of DimensionType)

    <XmlIgnoreAttribute()>
    Private _transportEquipmentSeal As System.Collections.ObjectModel.Collection(Of TransportEquipmentSealType) = New Collection(Of TransportEquipmentSealType)

    ''' <summary>
    ''' Minimum and maximum temperature share TemperatureType. Only the property they are stored in
    ''' tells them apart, and nothing here checks that the minimum is not above the maximum.
    ''' </summary>
    Private _MinimumTemperature As TemperatureType

    Private _MaximumTemperature As TemperatureType

    ''' <summary>
    ''' Party roles: ProviderParty, LoadingProofParty, OwnerParty and OperatingParty all use
    ''' PartyType, and SupplierParty alone uses SupplierPartyType. The element name comes from the
    ''' property, not from the object's type.
    ''' </summary>
    Private _ProviderParty As PartyType

    Private _LoadingProofParty As PartyType

    Private _SupplierParty As SupplierPartyType

    Private _OwnerParty As PartyType

    Private _OperatingParty As PartyType

    ''' <summary>
    ''' Three location roles share LocationType. Assigning the same LocationType object to more than
    ''' one of them writes its content once under each element name.
    ''' </summary>
    Private _LoadingLocation As LocationType

    Private _UnloadingLocation As LocationType

    Private _StorageLocation As LocationType

    ''' <summary>
    ''' Seven event lists share TransportEventType. Which list an event is added to is the only
    ''' thing that decides whether it is written as PositioningTransportEvent,
    ''' QuarantineTransportEvent, DeliveryTransportEvent, PickupTransportEvent,
    ''' HandlingTransportEvent, LoadingTransportEvent or TransportEvent.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _positioningTransportEvent As Collection(Of TransportEventType) = New Collection(Of TransportEventType)

    <XmlIgnoreAttribute()>
    Private _quarantineTransportEvent As Collection(Of TransportEventType) = New Collection(Of TransportEventType)

    <XmlIgnoreAttribute()>
    Private _deliveryTransportEvent As Collection(Of TransportEventType) = New Collection(Of TransportEventType)

    <XmlIgnoreAttribute()>
    Private _pickupTransportEvent As Collection(Of TransportEventType) = New Collection(Of TransportEventType)

    <XmlIgnoreAttribute()>
    Private _handlingTransportEvent As Collection(Of TransportEventType) = New Collection(Of TransportEventType)

    <XmlIgnoreAttribute()>
    Private _loadingTransportEvent As Collection(Of TransportEventType) = New Collection(Of TransportEventType)

    <XmlIgnoreAttribute()>
    Private _transportEvent As Collection(Of TransportEventType) = New Collection(Of TransportEventType)

    Private _ApplicableTransportMeans As TransportMeansType

    ''' <summary>
    ''' Haulage trading terms, hazardous goods transit records and packaged handling units are
    ''' independent lists with no cross-checks between them.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _haulageTradingTerms As Collection(Of TradingTermsType) = New Collection(Of TradingTermsType)

    <XmlIgnoreAttribute()>
    Private _hazardousGoodsTransit As Collection(Of HazardousGoodsTransitType) = New Collection(Of HazardousGoodsTransitType)

    <XmlIgnoreAttribute()>
    Private _packagedTransportHandlingUnit As Collection(Of TransportHandlingUnitType) = New Collection(Of TransportHandlingUnitType)

    ''' <summary>
    ''' Service and freight charges share AllowanceChargeType. Adding an item to this list writes it
    ''' as ServiceAllowanceCharge, and adding it to the freight list writes it as
    ''' FreightAllowanceCharge.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _serviceAllowanceCharge As System.Collections.ObjectModel.Collection(Of AllowanceChargeType) = New System.Collections.ObjectModel.Collection(Of AllowanceChargeType)

    <XmlIgnoreAttribute()>
    Private _freightAllowanceCharge As Collection(Of AllowanceChargeType) = New Collection(Of AllowanceChargeType)

    ''' <summary>
    ''' Holds further TransportEquipmentType objects, so equipment forms a tree that is serialized
    ''' recursively. If an object ends up inside its own list, directly or through another equipment
    ''' object, that makes a cycle, and XmlSerializer stops with an exception reporting a circular
    ''' reference.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _attachedTransportEquipment As System.Collections.ObjectModel.Collection(Of TransportEquipmentType) = New System.Collections.ObjectModel.Collection(Of TransportEquipmentType)()

    ''' <summary>
    ''' Delivery, Pickup and Despatch are single optional aggregates, unlike the event lists above,
    ''' so each can appear at most once.
    ''' </summary>
    Private _Delivery As DeliveryType

    Private _Pickup As PickupType

    Private _Despatch As DespatchType

    <XmlIgnoreAttribute()>
    Private _shipmentDocumentReference As Collection(Of DocumentReferenceType) = New Collection(Of DocumentReferenceType)

    ''' <summary>
    ''' Same nesting rule as the attached equipment list: items are TransportEquipmentType objects
    ''' serialized recursively under the ContainedInTransportEquipment name.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _containedInTransportEquipment As Collection(Of TransportEquipmentType) = New Collection(Of TransportEquipmentType)

    ''' <summary>
    ''' Packages and goods items are the last two lists. Like the others, an empty list writes
    ''' nothing.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Private _package As Collection(Of PackageType) = New Collection(Of PackageType)

    <XmlIgnoreAttribute()>
    Private _goodsItem As Collection(Of GoodsItemType) = New Collection(Of GoodsItemType)

    ''' <summary>
    ''' Basic elements such as this one name the CommonBasicComponents-2 namespace explicitly, so
    ''' they are written in that namespace and not in the type's aggregate namespace. No XmlElement
    ''' in this class sets Order, so the element sequence follows the member order that reflection
    ''' reports, which in practice is declaration order. Moving a property can therefore change the
    ''' output sequence.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Id() As IdType
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property

    ''' <summary>
    ''' Because XmlElement is applied to a collection, each item becomes its own
    ''' ReferencedConsignmentID element with no wrapper. Two items give two sibling elements. The
    ''' private setter means a reader cannot swap in another list; deserialization adds to the one
    ''' returned by the getter.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ReferencedConsignmentID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReferencedConsignmentId() As System.Collections.ObjectModel.Collection(Of ReferencedConsignmentIdType)
        Get
            Return _referencedConsignmentId
        End Get
        Private Set
            _referencedConsignmentId = Value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer looks for a Boolean named after a member plus Specified and writes the member
    ''' only when it is True. A Count of 0 gives False, so an empty list produces no element, and
    ''' one item gives True. The property is read-only, so it is only consulted when writing, and
    ''' XmlIgnore stops it from being emitted as an element itself.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property ReferencedConsignmentIdSpecified() As Boolean
        Get
            Return ReferencedConsignmentId.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Each code property below passes the assigned object straight to its field with no
    ''' validation. Whatever code value that object carries is written unchanged.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TransportEquipmentTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TransportEquipmentTypeCode() As TransportEquipmentTypeCodeType
        Get
            Return Me._TransportEquipmentTypeCode
        End Get
        Set
            Me._TransportEquipmentTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ProviderTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ProviderTypeCode() As ProviderTypeCodeType
        Get
            Return Me._ProviderTypeCode
        End Get
        Set
            Me._ProviderTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OwnerTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OwnerTypeCode() As OwnerTypeCodeType
        Get
            Return Me._OwnerTypeCode
        End Get
        Set
            Me._OwnerTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SizeTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SizeTypeCode() As SizeTypeCodeType
        Get
            Return Me._SizeTypeCode
        End Get
        Set
            Me._SizeTypeCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DispositionCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DispositionCode() As DispositionCodeType
        Get
            Return Me._DispositionCode
        End Get
        Set
            Me._DispositionCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("FullnessIndicationCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FullnessIndicationCode() As FullnessIndicationCodeType
        Get
            Return Me._FullnessIndicationCode
        End Get
        Set
            Me._FullnessIndicationCode = value
        End Set
    End Property

    ''' <summary>
    ''' Indicator properties are single objects, not Booleans, so Nothing here means the element is
    ''' absent. Nothing is not treated as false.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("RefrigerationOnIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RefrigerationOnIndicator() As RefrigerationOnIndicatorType
        Get
            Return Me._RefrigerationOnIndicator
        End Get
        Set
            Me._RefrigerationOnIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' Information repeats like ReferencedConsignmentId: one element per item, all in the
    ''' basic-components namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Information", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Information() As Collection(Of InformationType)
        Get
            Return _information
        End Get
        Private Set
            _information = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns False for an empty list, so no Information element is written. Deserialization
    ''' leaves the list empty rather than Nothing when the input has no Information element.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property InformationSpecified() As Boolean
        Get
            Return Information.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Returnability and legal status indicators are independent single values; setting one does
    ''' not affect the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ReturnabilityIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReturnabilityIndicator() As ReturnabilityIndicatorType
        Get
            Return Me._ReturnabilityIndicator
        End Get
        Set
            Me._ReturnabilityIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LegalStatusIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LegalStatusIndicator() As LegalStatusIndicatorType
        Get
            Return Me._LegalStatusIndicator
        End Get
        Set
            Me._LegalStatusIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' Percentages pass through unchecked. A value outside 0 to 100 assigned to the percent object
    ''' is serialized as given.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AirFlowPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AirFlowPercent() As AirFlowPercentType
        Get
            Return Me._AirFlowPercent
        End Get
        Set
            Me._AirFlowPercent = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("HumidityPercent", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HumidityPercent() As HumidityPercentType
        Get
            Return Me._HumidityPercent
        End Get
        Set
            Me._HumidityPercent = value
        End Set
    End Property

    ''' <summary>
    ''' The animal food, human food, dangerous goods and refrigerated approval indicators are four
    ''' unrelated single values. None of them implies another within this class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AnimalFoodApprovedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AnimalFoodApprovedIndicator() As AnimalFoodApprovedIndicatorType
        Get
            Return Me._AnimalFoodApprovedIndicator
        End Get
        Set
            Me._AnimalFoodApprovedIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("HumanFoodApprovedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property HumanFoodApprovedIndicator() As HumanFoodApprovedIndicatorType
        Get
            Return Me._HumanFoodApprovedIndicator
        End Get
        Set
            Me._HumanFoodApprovedIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DangerousGoodsApprovedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DangerousGoodsApprovedIndicator() As DangerousGoodsApprovedIndicatorType
        Get
            Return Me._DangerousGoodsApprovedIndicator
        End Get
        Set
            Me._DangerousGoodsApprovedIndicator = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("RefrigeratedIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RefrigeratedIndicator() As RefrigeratedIndicatorType
        Get
            Return Me._RefrigeratedIndicator
        End Get
        Set
            Me._RefrigeratedIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' Characteristics is a single text value, unlike Description and DamageRemarks, which are
    ''' lists.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Characteristics", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Characteristics() As CharacteristicsType
        Get
            Return Me._Characteristics
        End Get
        Set
            Me._Characteristics = value
        End Set
    End Property

    ''' <summary>
    ''' The private setter keeps the list instance fixed. To clear damage remarks, call Clear on the
    ''' returned collection; do not assign a new one.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("DamageRemarks", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DamageRemarks() As Collection(Of DamageRemarksType)
        Get
            Return _damageRemarks
        End Get
        Private Set
            _damageRemarks = Value
        End Set
    End Property

    ''' <summary>
    ''' False while no damage remark has been added, which keeps DamageRemarks elements out of the
    ''' output.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property DamageRemarksSpecified() As Boolean
        Get
            Return DamageRemarks.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return _description
        End Get
        Private Set
            _description = Value
        End Set
    End Property

    ''' <summary>
    ''' Description items are written as repeated Description elements in the order they sit in the
    ''' collection.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SpecialTransportRequirements", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SpecialTransportRequirements() As Collection(Of SpecialTransportRequirementsType)
        Get
            Return _specialTransportRequirements
        End Get
        Private Set
            _specialTransportRequirements = Value
        End Set
    End Property

    ''' <summary>
    ''' Same emptiness test as the other lists: three requirements give True and three elements,
    ''' zero gives False and none.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property SpecialTransportRequirementsSpecified() As Boolean
        Get
            Return SpecialTransportRequirements.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Gross weight, gross volume and tare weight are stored separately. Nothing here derives one
    ''' from another or compares tare weight with gross weight.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GrossWeightMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property GrossWeightMeasure() As GrossWeightMeasureType
        Get
            Return Me._GrossWeightMeasure
        End Get
        Set
            Me._GrossWeightMeasure = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("GrossVolumeMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property GrossVolumeMeasure() As GrossVolumeMeasureType
        Get
            Return Me._GrossVolumeMeasure
        End Get
        Set
            Me._GrossVolumeMeasure = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TareWeightMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TareWeightMeasure() As TareWeightMeasureType
        Get
            Return Me._TareWeightMeasure
        End Get
        Set
            Me._TareWeightMeasure = value
        End Set
    End Property

    ''' <summary>
    ''' The tracking device code and the power indicator are plain pass-through values.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TrackingDeviceCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TrackingDeviceCode() As TrackingDeviceCodeType
        Get
            Return Me._TrackingDeviceCode
        End Get
        Set
            Me._TrackingDeviceCode = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PowerIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PowerIndicator() As PowerIndicatorType
        Get
            Return Me._PowerIndicator
        End Get
        Set
            Me._PowerIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' The C# style name TraceId maps to the element name TraceID through the attribute, so
    ''' renaming the property does not change the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TraceID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TraceId() As TraceIdType
        Get
            Return Me._TraceId
        End Get
        Set
            Me._TraceId = value
        End Set
    End Property

    ''' <summary>
    ''' From here on, XmlElement carries no Namespace argument, so these aggregate elements are not
    ''' placed in the CommonBasicComponents-2 namespace used by the basic elements above.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MeasurementDimension")>
    Public Property MeasurementDimension() As Collection(Of DimensionType)
        Get
            Return _measurementDimension
        End Get
        Private Set
            _measurementDimension = Value
        End Set
    End Property

    ''' <summary>
    ''' With three dimension objects in the list, Count is 3, this returns True, and three
    ''' MeasurementDimension elements are written.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property MeasurementDimensionSpecified() As Boolean
        Get
            Return Me.MeasurementDimension.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Seals repeat without a wrapper. Adding two seals writes two TransportEquipmentSeal siblings,
    ''' and reading them back appends both to this same list.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TransportEquipmentSeal")>
    Public Property TransportEquipmentSeal() As Collection(Of TransportEquipmentSealType)
        Get
            Return _transportEquipmentSeal
        End Get
        Private Set
            _transportEquipmentSeal = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays False until a seal is added, so equipment without seals emits no seal element.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property TransportEquipmentSealSpecified() As Boolean
        Get
            Return TransportEquipmentSeal.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Temperature bounds are written only when set. One can be present without the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("MinimumTemperature")>
    Public Property MinimumTemperature() As TemperatureType
        Get
            Return Me._MinimumTemperature
        End Get
        Set
            Me._MinimumTemperature = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("MaximumTemperature")>
    Public Property MaximumTemperature() As TemperatureType
        Get
            Return Me._MaximumTemperature
        End Get
        Set
            Me._MaximumTemperature = value
        End Set
    End Property

    ''' <summary>
    ''' A Nothing party is simply omitted. Assigning the same PartyType object to several roles
    ''' writes its content under each role's element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ProviderParty")>
    Public Property ProviderParty() As PartyType
        Get
            Return Me._ProviderParty
        End Get
        Set
            Me._ProviderParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("LoadingProofParty")>
    Public Property LoadingProofParty() As PartyType
        Get
            Return Me._LoadingProofParty
        End Get
        Set
            Me._LoadingProofParty = value
        End Set
    End Property

    ''' <summary>
    ''' SupplierParty is the only party role that uses SupplierPartyType, so a PartyType cannot be
    ''' assigned here directly.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SupplierParty")>
    Public Property SupplierParty() As SupplierPartyType
        Get
            Return Me._SupplierParty
        End Get
        Set
            Me._SupplierParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OwnerParty")>
    Public Property OwnerParty() As PartyType
        Get
            Return Me._OwnerParty
        End Get
        Set
            Me._OwnerParty = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OperatingParty")>
    Public Property OperatingParty() As PartyType
        Get
            Return Me._OperatingParty
        End Get
        Set
            Me._OperatingParty = value
        End Set
    End Property

    ''' <summary>
    ''' Loading, unloading and storage locations are independent optional elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LoadingLocation")>
    Public Property LoadingLocation() As LocationType
        Get
            Return Me._LoadingLocation
        End Get
        Set
            Me._LoadingLocation = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("UnloadingLocation")>
    Public Property UnloadingLocation() As LocationType
        Get
            Return Me._UnloadingLocation
        End Get
        Set
            Me._UnloadingLocation = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("StorageLocation")>
    Public Property StorageLocation() As LocationType
        Get
            Return Me._StorageLocation
        End Get
        Set
            Me._StorageLocation = value
        End Set
    End Property

    ''' <summary>
    ''' Events added here are written as PositioningTransportEvent elements in list order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PositioningTransportEvent")>
    Public Property PositioningTransportEvent() As Collection(Of TransportEventType)
        Get
            Return _positioningTransportEvent
        End Get
        Private Set
            _positioningTransportEvent = Value
        End Set
    End Property

    ''' <summary>
    ''' The Specified checks for the seven event lists work the same way, so any combination of
    ''' event kinds can be present or absent.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property PositioningTransportEventSpecified() As Boolean
        Get
            Return Me.PositioningTransportEvent.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Quarantine events are kept apart from the general TransportEvent list even though they share
    ''' an element type.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("QuarantineTransportEvent")>
    Public Property QuarantineTransportEvent() As Collection(Of TransportEventType)
        Get
            Return _quarantineTransportEvent
        End Get
        Private Set
            _quarantineTransportEvent = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property QuarantineTransportEventSpecified() As Boolean
        Get
            Return Me.QuarantineTransportEvent.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("DeliveryTransportEvent")>
    Public Property DeliveryTransportEvent() As Collection(Of TransportEventType)
        Get
            Return _deliveryTransportEvent
        End Get
        Private Set
            _deliveryTransportEvent = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property DeliveryTransportEventSpecified() As Boolean
        Get
            Return Me.DeliveryTransportEvent.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("PickupTransportEvent")>
    Public Property PickupTransportEvent() As Collection(Of TransportEventType)
        Get
            Return _pickupTransportEvent
        End Get
        Private Set
            _pickupTransportEvent = Value
        End Set
    End Property

    ''' <summary>
    ''' Count() with empty parentheses is the same property read as Count, since Visual Basic allows
    ''' empty parentheses on a parameterless property.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property PickupTransportEventSpecified() As Boolean
        Get
            Return Me.PickupTransportEvent.Count() <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("HandlingTransportEvent")>
    Public Property HandlingTransportEvent() As Collection(Of TransportEventType)
        Get
            Return _handlingTransportEvent
        End Get
        Private Set
            _handlingTransportEvent = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property HandlingTransportEventSpecified() As Boolean
        Get
            Return Me.HandlingTransportEvent.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Loading events are a separate list from LoadingLocation. Nothing links an event to that
    ''' location here.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("LoadingTransportEvent")>
    Public Property LoadingTransportEvent() As Collection(Of TransportEventType)
        Get
            Return _loadingTransportEvent
        End Get
        Private Set
            _loadingTransportEvent = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property LoadingTransportEventSpecified() As Boolean
        Get
            Return Me.LoadingTransportEvent.Count() <> 0
        End Get
    End Property

    ''' <summary>
    ''' General transport events that belong to none of the named event lists above go here, written
    ''' as TransportEvent elements.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TransportEvent")>
    Public Property TransportEvent() As Collection(Of TransportEventType)
        Get
            Return _transportEvent
        End Get
        Private Set
            _transportEvent = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property TransportEventSpecified() As Boolean
        Get
            Return Me.TransportEvent.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The transport means is a single optional aggregate, written as ApplicableTransportMeans when
    ''' set.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ApplicableTransportMeans")>
    Public Property ApplicableTransportMeans() As TransportMeansType
        Get
            Return Me._ApplicableTransportMeans
        End Get
        Set
            Me._ApplicableTransportMeans = value
        End Set
    End Property

    ''' <summary>
    ''' Trading terms repeat as HaulageTradingTerms elements, one per item.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("HaulageTradingTerms")>
    Public Property HaulageTradingTerms() As Collection(Of TradingTermsType)
        Get
            Return _haulageTradingTerms
        End Get
        Private Set
            _haulageTradingTerms = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property HaulageTradingTermsSpecified() As Boolean
        Get
            Return Me.HaulageTradingTerms.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Hazardous goods transit records are written one element per item. Their Specified property
    ''' omits the element when the list is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("HazardousGoodsTransit")>
    Public Property HazardousGoodsTransit() As Collection(Of HazardousGoodsTransitType)
        Get
            Return _hazardousGoodsTransit
        End Get
        Private Set
            _hazardousGoodsTransit = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property HazardousGoodsTransitSpecified() As Boolean
        Get
            Return HazardousGoodsTransit.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Handling units can themselves carry nested content. Each item here is written as a
    ''' PackagedTransportHandlingUnit element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("PackagedTransportHandlingUnit")>
    Public Property PackagedTransportHandlingUnit() As Collection(Of TransportHandlingUnitType)
        Get
            Return _packagedTransportHandlingUnit
        End Get
        Private Set
            _packagedTransportHandlingUnit = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property PackagedTransportHandlingUnitSpecified() As Boolean
        Get
            Return Me.PackagedTransportHandlingUnit.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Items added here come out as ServiceAllowanceCharge; the same object added to
    ''' FreightAllowanceCharge would come out under that name instead.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ServiceAllowanceCharge")>
    Public Property ServiceAllowanceCharge() As Collection(Of AllowanceChargeType)
        Get
            Return _serviceAllowanceCharge
        End Get
        Private Set
            _serviceAllowanceCharge = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property ServiceAllowanceChargeSpecified() As Boolean
        Get
            Return Me.ServiceAllowanceCharge.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Freight charges are kept in their own list, so totals over service and freight charges must
    ''' read both lists.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("FreightAllowanceCharge")>
    Public Property FreightAllowanceCharge() As Collection(Of AllowanceChargeType)
        Get
            Return _freightAllowanceCharge
        End Get
        Private Set
            _freightAllowanceCharge = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property FreightAllowanceChargeSpecified() As Boolean
        Get
            Return Me.FreightAllowanceCharge.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Each nested equipment item is serialized with this same class, including its own Specified
    ''' checks, so an attached item with empty lists writes only its set scalars.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("AttachedTransportEquipment")>
    Public Property AttachedTransportEquipment() As Collection(Of TransportEquipmentType)
        Get
            Return _attachedTransportEquipment
        End Get
        Private Set
            _attachedTransportEquipment = Value
        End Set
    End Property

    ''' <summary>
    ''' False for equipment with nothing attached, so leaf equipment writes no
    ''' AttachedTransportEquipment element.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property AttachedTransportEquipmentSpecified() As Boolean
        Get
            Return Me.AttachedTransportEquipment.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Delivery, Pickup and Despatch are omitted while Nothing; none of them is created by default,
    ''' unlike the lists.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Delivery")>
    Public Property Delivery() As DeliveryType
        Get
            Return Me._Delivery
        End Get
        Set
            Me._Delivery = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Pickup")>
    Public Property Pickup() As PickupType
        Get
            Return Me._Pickup
        End Get
        Set
            Me._Pickup = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Despatch")>
    Public Property Despatch() As DespatchType
        Get
            Return Me._Despatch
        End Get
        Set
            Me._Despatch = value
        End Set
    End Property

    ''' <summary>
    ''' Shipment document references repeat without a wrapper element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ShipmentDocumentReference")>
    Public Property ShipmentDocumentReference() As Collection(Of DocumentReferenceType)
        Get
            Return _shipmentDocumentReference
        End Get
        Private Set
            _shipmentDocumentReference = Value
        End Set
    End Property

    <XmlIgnoreAttribute()>
    Public ReadOnly Property ShipmentDocumentReferenceSpecified() As Boolean
        Get
            Return Me.ShipmentDocumentReference.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Contained-in equipment uses the same recursive serialization as attached equipment. The two
    ''' lists are independent, and nothing here checks that an item does not appear in both.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ContainedInTransportEquipment")>
    Public Property ContainedInTransportEquipment() As Collection(Of TransportEquipmentType)
        Get
            Return _containedInTransportEquipment
        End Get
        Private Set
            _containedInTransportEquipment = Value
        End Set
    End Property

    ''' <summary>
    ''' False when the equipment is not recorded as sitting inside other equipment.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property ContainedInTransportEquipmentSpecified() As Boolean
        Get
            Return Me.ContainedInTransportEquipment.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' The brackets only escape the identifier. The property is still called Package, and the
    ''' element name comes from the attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Package")>
    Public Property [Package]() As Collection(Of PackageType)
        Get
            Return _package
        End Get
        Private Set
            _package = Value
        End Set
    End Property

    ''' <summary>
    ''' Uses the escaped name again. Count() reads the same Count property, so an empty package list
    ''' gives False.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property PackageSpecified() As Boolean
        Get
            Return Me.[Package].Count() <> 0
        End Get
    End Property

    ''' <summary>
    ''' Goods items are the final repeated element in declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("GoodsItem")>
    Public Property GoodsItem() As Collection(Of GoodsItemType)
        Get
            Return _goodsItem
        End Get
        Private Set
            _goodsItem = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True once at least one goods item is present. Each item then becomes its own
    ''' GoodsItem element.
    ''' </summary>
    <XmlIgnoreAttribute()>
    Public ReadOnly Property GoodsItemSpecified() As Boolean
        Get
            Return Me.GoodsItem.Count <> 0
        End Get
    End Property

End Class
