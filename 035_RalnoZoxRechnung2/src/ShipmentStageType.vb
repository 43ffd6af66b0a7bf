' Holds one shipment stage as a plain object graph that XmlSerializer reads from and writes to UBL
' XML. Every property except the Specified flags maps to child elements and only stores or returns
' its backing field. Single-valued parts are references that are left out of the output when
' Nothing. Repeating parts live in collections that the constructor creates up front, that callers
' fill in place, and whose paired Specified flags tell the serializer whether to write them. No
' member checks values or rules across fields, so any consistency between, for example, estimated
' and actual events is up to the code that fills the object.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

''' <summary>
''' XmlType fixes the complex type name and puts it in the UBL aggregate-components namespace, which
''' child elements also use when their own attribute names no namespace. The four XmlInclude entries
''' let XmlSerializer accept those subclasses wherever a ShipmentStageType is expected, writing an
''' xsi:type marker instead of rejecting an unexpected type. A further subclass needs its own entry
''' here. Serializable permits field-based runtime serialization, DebuggerStepThrough makes the
''' debugger step over these accessors, and DesignerCategory "code" opens the class in the code
''' editor rather than a designer.
''' </summary>
<System.Serializable(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.Xml.Serialization.XmlTypeAttribute("ShipmentStageType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MainCarriageShipmentStage)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OnCarriageShipmentStage)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PreCarriageShipmentStage)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ShipmentStage))>
Public Class ShipmentStageType
  
  ''' <summary>
  ''' These backing fields hold the single-valued parts. Each stays Nothing until assigned, and the
  ''' serializer omits the element for a Nothing reference instead of writing an empty one. Clearing
  ''' a part is therefore done by setting its property back to Nothing.
  ''' </summary>
  Private _Id As IdType
  
  Private _TransportModeCode As TransportModeCodeType
  
  Private _TransportMeansTypeCode As TransportMeansTypeCodeType
  
  Private _TransitDirectionCode As TransitDirectionCodeType
  
  Private _PreCarriageIndicator As PreCarriageIndicatorType
  
  Private _OnCarriageIndicator As OnCarriageIndicatorType
  
  Private _EstimatedDeliveryDate As EstimatedDeliveryDateType
  
  Private _EstimatedDeliveryTime As EstimatedDeliveryTimeType
  
  Private _RequiredDeliveryDate As RequiredDeliveryDateType
  
  Private _RequiredDeliveryTime As RequiredDeliveryTimeType
  
  Private _LoadingSequenceId As LoadingSequenceIdType
  
  Private _SuccessiveSequenceId As SuccessiveSequenceIdType
  
  ''' <summary>
  ''' Repeating parts are held in Collection(Of T) fields so that callers and the serializer can add
  ''' items one at a time. The constructor assigns every one of these fields, and the Specified
  ''' properties depend on that, because they read Count without a null check.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _instructions As Collection(Of InstructionsType)
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _demurrageInstructions As Collection(Of DemurrageInstructionsType)
  
  Private _CrewQuantity As CrewQuantityType
  
  Private _PassengerQuantity As PassengerQuantityType
  
  Private _TransitPeriod As PeriodType
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _carrierParty As Collection(Of PartyType)
  
  Private _TransportMeans As TransportMeansType
  
  Private _LoadingPortLocation As LocationType
  
  Private _UnloadingPortLocation As LocationType
  
  Private _TransshipPortLocation As LocationType
  
  Private _LoadingTransportEvent As TransportEventType
  
  Private _ExaminationTransportEvent As TransportEventType
  
  Private _AvailabilityTransportEvent As TransportEventType
  
  Private _ExportationTransportEvent As TransportEventType
  
  Private _DischargeTransportEvent As TransportEventType
  
  Private _WarehousingTransportEvent As TransportEventType
  
  Private _TakeoverTransportEvent As TransportEventType
  
  Private _OptionalTakeoverTransportEvent As TransportEventType
  
  Private _DropoffTransportEvent As TransportEventType
  
  Private _ActualPickupTransportEvent As TransportEventType
  
  Private _DeliveryTransportEvent As TransportEventType
  
  Private _ReceiptTransportEvent As TransportEventType
  
  Private _StorageTransportEvent As TransportEventType
  
  Private _AcceptanceTransportEvent As TransportEventType
  
  Private _TerminalOperatorParty As PartyType
  
  Private _CustomsAgentParty As PartyType
  
  Private _EstimatedTransitPeriod As PeriodType
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _freightAllowanceCharge As Collection(Of AllowanceChargeType)
  
  Private _FreightChargeLocation As LocationType
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _detentionTransportEvent As Collection(Of TransportEventType)
  
  Private _RequestedDepartureTransportEvent As TransportEventType
  
  Private _RequestedArrivalTransportEvent As TransportEventType
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _requestedWaypointTransportEvent As Collection(Of TransportEventType)
  
  Private _PlannedDepartureTransportEvent As TransportEventType
  
  Private _PlannedArrivalTransportEvent As TransportEventType
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _plannedWaypointTransportEvent As Collection(Of TransportEventType)
  
  Private _ActualDepartureTransportEvent As TransportEventType
  
  Private _ActualWaypointTransportEvent As TransportEventType
  
  Private _ActualArrivalTransportEvent As TransportEventType
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _transportEvent As Collection(Of TransportEventType)
  
  Private _EstimatedDepartureTransportEvent As TransportEventType
  
  Private _EstimatedArrivalTransportEvent As TransportEventType
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _passengerPerson As Collection(Of PersonType)
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _driverPerson As Collection(Of PersonType)
  
  Private _ReportingPerson As PersonType
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Private _crewMemberPerson As Collection(Of PersonType)
  
  Private _SecurityOfficerPerson As PersonType
  
  Private _MasterPerson As PersonType
  
  Private _ShipsSurgeonPerson As PersonType
  
  ''' <summary>
  ''' The XML name is the upper-case ID taken from this attribute string, not from the property
  ''' name, so renaming the property leaves the output unchanged. Basic components such as this one
  ''' state the basic-components namespace explicitly, unlike the aggregate parts further down.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("ID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Id() As IdType
    Get
      Return Me._Id
    End Get
    Set
      Me._Id = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Code values are stored and returned exactly as given. Nothing here compares a code against any
  ''' list or range, so the object accepts whatever code a caller assigns.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("TransportModeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property TransportModeCode() As TransportModeCodeType
    Get
      Return Me._TransportModeCode
    End Get
    Set
      Me._TransportModeCode = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("TransportMeansTypeCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property TransportMeansTypeCode() As TransportMeansTypeCodeType
    Get
      Return Me._TransportMeansTypeCode
    End Get
    Set
      Me._TransportMeansTypeCode = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("TransitDirectionCode", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property TransitDirectionCode() As TransitDirectionCodeType
    Get
      Return Me._TransitDirectionCode
    End Get
    Set
      Me._TransitDirectionCode = Value
    End Set
  End Property
  
  ''' <summary>
  ''' The two indicator properties are independent of each other and of the stage subclass. No code
  ''' stops both from being set at once, or either from being set on a main-carriage stage.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("PreCarriageIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property PreCarriageIndicator() As PreCarriageIndicatorType
    Get
      Return Me._PreCarriageIndicator
    End Get
    Set
      Me._PreCarriageIndicator = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("OnCarriageIndicator", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property OnCarriageIndicator() As OnCarriageIndicatorType
    Get
      Return Me._OnCarriageIndicator
    End Get
    Set
      Me._OnCarriageIndicator = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Date and time are kept as separate properties for both estimated and required delivery, and no
  ''' code combines or compares them. Setting only a date writes the date element alone, and an
  ''' estimated date later than the required date is accepted unchanged.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("EstimatedDeliveryDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property EstimatedDeliveryDate() As EstimatedDeliveryDateType
    Get
      Return Me._EstimatedDeliveryDate
    End Get
    Set
      Me._EstimatedDeliveryDate = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("EstimatedDeliveryTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property EstimatedDeliveryTime() As EstimatedDeliveryTimeType
    Get
      Return Me._EstimatedDeliveryTime
    End Get
    Set
      Me._EstimatedDeliveryTime = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("RequiredDeliveryDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property RequiredDeliveryDate() As RequiredDeliveryDateType
    Get
      Return Me._RequiredDeliveryDate
    End Get
    Set
      Me._RequiredDeliveryDate = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("RequiredDeliveryTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property RequiredDeliveryTime() As RequiredDeliveryTimeType
    Get
      Return Me._RequiredDeliveryTime
    End Get
    Set
      Me._RequiredDeliveryTime = Value
    End Set
  End Property
  
  ''' <summary>
  ''' The loading and successive sequence identifiers are separate types with no link enforced
  ''' between them. As with ID, their XML names end in upper-case ID, which the attribute strings
  ''' supply.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("LoadingSequenceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property LoadingSequenceId() As LoadingSequenceIdType
    Get
      Return Me._LoadingSequenceId
    End Get
    Set
      Me._LoadingSequenceId = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("SuccessiveSequenceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property SuccessiveSequenceId() As SuccessiveSequenceIdType
    Get
      Return Me._SuccessiveSequenceId
    End Get
    Set
      Me._SuccessiveSequenceId = Value
    End Set
  End Property
  
  ''' <summary>
  ''' The getter returns the live collection held in the field, so Add, Remove or Clear on it change
  ''' what this instance serializes. The private setter stops outside code from swapping in another
  ''' collection or Nothing. When reading, XmlSerializer takes the existing collection from this
  ''' getter and adds each Instructions element to it.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("Instructions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property Instructions() As Collection(Of InstructionsType)
    Get
      Return Me._instructions
    End Get
    Private Set
      Me._instructions = value
    End Set
  End Property
  
  ''' <summary>
  ''' XmlSerializer looks for a public Boolean named after a member plus Specified and writes that
  ''' member only when the Boolean is True. This flag is computed from Count, so with two
  ''' instructions it is True and two Instructions elements are written, and with none it is False
  ''' and nothing appears. Because it is read-only, deserialization never sets it, and it simply
  ''' reflects what was read.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property InstructionsSpecified() As Boolean
    Get
      Return Instructions.Count <> 0
    End Get
  End Property
  
  ''' <summary>
  ''' Creates an empty collection for each of the eleven repeating parts before any property is
  ''' read. As a result every Specified flag starts False, and callers can call Add at once without
  ''' a null check. XmlSerializer also calls this parameterless constructor when reading, so the
  ''' collections already exist when it fills them. A new collection property needs a matching line
  ''' here, or its Specified getter will throw on Count.
  ''' </summary>
  Public Sub New()
    MyBase.New
    Me._instructions = New Collection(Of InstructionsType)
    Me._demurrageInstructions = New Collection(Of DemurrageInstructionsType)
    Me._carrierParty = New Collection(Of PartyType)
    Me._freightAllowanceCharge = New Collection(Of AllowanceChargeType)
    Me._detentionTransportEvent = New Collection(Of TransportEventType)
    Me._requestedWaypointTransportEvent = New Collection(Of TransportEventType)
    Me._plannedWaypointTransportEvent = New Collection(Of TransportEventType)
    Me._transportEvent = New Collection(Of TransportEventType)
    Me._passengerPerson = New Collection(Of PersonType)
    Me._driverPerson = New Collection(Of PersonType)
    Me._crewMemberPerson = New Collection(Of PersonType)
  End Sub
  
  ''' <summary>
  ''' Follows the same pattern as Instructions: a live collection behind a private setter, with each
  ''' item written as its own DemurrageInstructions element in the basic-components namespace.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("DemurrageInstructions", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property DemurrageInstructions() As Collection(Of DemurrageInstructionsType)
    Get
      Return Me._demurrageInstructions
    End Get
    Private Set
      Me._demurrageInstructions = value
    End Set
  End Property
  
  ''' <summary>
  ''' True only after at least one demurrage instruction has been added. An empty collection
  ''' therefore writes no DemurrageInstructions element.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property DemurrageInstructionsSpecified() As Boolean
    Get
      Return DemurrageInstructions.Count <> 0
    End Get
  End Property
  
  ''' <summary>
  ''' Crew and passenger counts are quantity objects that are not tied to the CrewMemberPerson or
  ''' PassengerPerson collections. A CrewQuantity of five with two crew members listed is accepted
  ''' as is.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("CrewQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property CrewQuantity() As CrewQuantityType
    Get
      Return Me._CrewQuantity
    End Get
    Set
      Me._CrewQuantity = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("PassengerQuantity", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
  Public Property PassengerQuantity() As PassengerQuantityType
    Get
      Return Me._PassengerQuantity
    End Get
    Set
      Me._PassengerQuantity = Value
    End Set
  End Property
  
  ''' <summary>
  ''' From here on the element attributes name no namespace, so these aggregate parts are written in
  ''' the class's own aggregate-components namespace rather than the basic-components one used
  ''' above. TransitPeriod and EstimatedTransitPeriod share PeriodType but are separate elements,
  ''' and no check relates them.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("TransitPeriod")>
  Public Property TransitPeriod() As PeriodType
    Get
      Return Me._TransitPeriod
    End Get
    Set
      Me._TransitPeriod = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Several carrier parties may be listed. The order in which items are added is the order in
  ''' which the CarrierParty elements are written and later read back.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("CarrierParty")>
  Public Property CarrierParty() As Collection(Of PartyType)
    Get
      Return Me._carrierParty
    End Get
    Private Set
      Me._carrierParty = value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property CarrierPartySpecified() As Boolean
    Get
      Return Me.CarrierParty.Count <> 0
    End Get
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("TransportMeans")>
  Public Property TransportMeans() As TransportMeansType
    Get
      Return Me._TransportMeans
    End Get
    Set
      Me._TransportMeans = Value
    End Set
  End Property
  
  ''' <summary>
  ''' The three port locations are independent LocationType references. The same object may be
  ''' assigned to more than one of them, and the serializer then writes a full copy under each
  ''' element name.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("LoadingPortLocation")>
  Public Property LoadingPortLocation() As LocationType
    Get
      Return Me._LoadingPortLocation
    End Get
    Set
      Me._LoadingPortLocation = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("UnloadingPortLocation")>
  Public Property UnloadingPortLocation() As LocationType
    Get
      Return Me._UnloadingPortLocation
    End Get
    Set
      Me._UnloadingPortLocation = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("TransshipPortLocation")>
  Public Property TransshipPortLocation() As LocationType
    Get
      Return Me._TransshipPortLocation
    End Get
    Set
      Me._TransshipPortLocation = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Each named transport event from here down to AcceptanceTransportEvent holds at most one event,
  ''' so assigning a second event of the same kind replaces the first. Kinds that may repeat, such
  ''' as detention or waypoint events, use collections instead.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("LoadingTransportEvent")>
  Public Property LoadingTransportEvent() As TransportEventType
    Get
      Return Me._LoadingTransportEvent
    End Get
    Set
      Me._LoadingTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("ExaminationTransportEvent")>
  Public Property ExaminationTransportEvent() As TransportEventType
    Get
      Return Me._ExaminationTransportEvent
    End Get
    Set
      Me._ExaminationTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("AvailabilityTransportEvent")>
  Public Property AvailabilityTransportEvent() As TransportEventType
    Get
      Return Me._AvailabilityTransportEvent
    End Get
    Set
      Me._AvailabilityTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("ExportationTransportEvent")>
  Public Property ExportationTransportEvent() As TransportEventType
    Get
      Return Me._ExportationTransportEvent
    End Get
    Set
      Me._ExportationTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("DischargeTransportEvent")>
  Public Property DischargeTransportEvent() As TransportEventType
    Get
      Return Me._DischargeTransportEvent
    End Get
    Set
      Me._DischargeTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("WarehousingTransportEvent")>
  Public Property WarehousingTransportEvent() As TransportEventType
    Get
      Return Me._WarehousingTransportEvent
    End Get
    Set
      Me._WarehousingTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("TakeoverTransportEvent")>
  Public Property TakeoverTransportEvent() As TransportEventType
    Get
      Return Me._TakeoverTransportEvent
    End Get
    Set
      Me._TakeoverTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("OptionalTakeoverTransportEvent")>
  Public Property OptionalTakeoverTransportEvent() As TransportEventType
    Get
      Return Me._OptionalTakeoverTransportEvent
    End Get
    Set
      Me._OptionalTakeoverTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("DropoffTransportEvent")>
  Public Property DropoffTransportEvent() As TransportEventType
    Get
      Return Me._DropoffTransportEvent
    End Get
    Set
      Me._DropoffTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("ActualPickupTransportEvent")>
  Public Property ActualPickupTransportEvent() As TransportEventType
    Get
      Return Me._ActualPickupTransportEvent
    End Get
    Set
      Me._ActualPickupTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("DeliveryTransportEvent")>
  Public Property DeliveryTransportEvent() As TransportEventType
    Get
      Return Me._DeliveryTransportEvent
    End Get
    Set
      Me._DeliveryTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("ReceiptTransportEvent")>
  Public Property ReceiptTransportEvent() As TransportEventType
    Get
      Return Me._ReceiptTransportEvent
    End Get
    Set
      Me._ReceiptTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("StorageTransportEvent")>
  Public Property StorageTransportEvent() As TransportEventType
    Get
      Return Me._StorageTransportEvent
    End Get
    Set
      Me._StorageTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("AcceptanceTransportEvent")>
  Public Property AcceptanceTransportEvent() As TransportEventType
    Get
      Return Me._AcceptanceTransportEvent
    End Get
    Set
      Me._AcceptanceTransportEvent = Value
    End Set
  End Property
  
  ''' <summary>
  ''' TerminalOperatorParty and CustomsAgentParty each take a single party, unlike CarrierParty,
  ''' which is a collection.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("TerminalOperatorParty")>
  Public Property TerminalOperatorParty() As PartyType
    Get
      Return Me._TerminalOperatorParty
    End Get
    Set
      Me._TerminalOperatorParty = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("CustomsAgentParty")>
  Public Property CustomsAgentParty() As PartyType
    Get
      Return Me._CustomsAgentParty
    End Get
    Set
      Me._CustomsAgentParty = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("EstimatedTransitPeriod")>
  Public Property EstimatedTransitPeriod() As PeriodType
    Get
      Return Me._EstimatedTransitPeriod
    End Get
    Set
      Me._EstimatedTransitPeriod = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Freight allowances and charges are kept as a list of AllowanceChargeType. No total, sign or
  ''' currency is worked out here, so summing them is left to callers.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("FreightAllowanceCharge")>
  Public Property FreightAllowanceCharge() As Collection(Of AllowanceChargeType)
    Get
      Return Me._freightAllowanceCharge
    End Get
    Private Set
      Me._freightAllowanceCharge = value
    End Set
  End Property
  
  ''' <summary>
  ''' With three allowance or charge entries this returns True and three FreightAllowanceCharge
  ''' elements are written. After Clear it returns False again, because it is recomputed on each
  ''' read rather than stored.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property FreightAllowanceChargeSpecified() As Boolean
    Get
      Return Me.FreightAllowanceCharge.Count <> 0
    End Get
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("FreightChargeLocation")>
  Public Property FreightChargeLocation() As LocationType
    Get
      Return Me._FreightChargeLocation
    End Get
    Set
      Me._FreightChargeLocation = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Detention events repeat, so they live in a collection and are written as one
  ''' DetentionTransportEvent element per item, in list order.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("DetentionTransportEvent")>
  Public Property DetentionTransportEvent() As Collection(Of TransportEventType)
    Get
      Return Me._detentionTransportEvent
    End Get
    Private Set
      Me._detentionTransportEvent = value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property DetentionTransportEventSpecified() As Boolean
    Get
      Return Me.DetentionTransportEvent.Count <> 0
    End Get
  End Property
  
  ''' <summary>
  ''' Requested, planned, actual and estimated events each come as a departure and arrival pair.
  ''' Nothing compares the departure and arrival times, so an arrival earlier than its departure is
  ''' stored without complaint.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("RequestedDepartureTransportEvent")>
  Public Property RequestedDepartureTransportEvent() As TransportEventType
    Get
      Return Me._RequestedDepartureTransportEvent
    End Get
    Set
      Me._RequestedDepartureTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("RequestedArrivalTransportEvent")>
  Public Property RequestedArrivalTransportEvent() As TransportEventType
    Get
      Return Me._RequestedArrivalTransportEvent
    End Get
    Set
      Me._RequestedArrivalTransportEvent = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Requested waypoints keep insertion order, which is the only sequence information the object
  ''' holds for them.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("RequestedWaypointTransportEvent")>
  Public Property RequestedWaypointTransportEvent() As Collection(Of TransportEventType)
    Get
      Return Me._requestedWaypointTransportEvent
    End Get
    Private Set
      Me._requestedWaypointTransportEvent = value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property RequestedWaypointTransportEventSpecified() As Boolean
    Get
      Return Me.RequestedWaypointTransportEvent.Count <> 0
    End Get
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("PlannedDepartureTransportEvent")>
  Public Property PlannedDepartureTransportEvent() As TransportEventType
    Get
      Return Me._PlannedDepartureTransportEvent
    End Get
    Set
      Me._PlannedDepartureTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("PlannedArrivalTransportEvent")>
  Public Property PlannedArrivalTransportEvent() As TransportEventType
    Get
      Return Me._PlannedArrivalTransportEvent
    End Get
    Set
      Me._PlannedArrivalTransportEvent = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Planned waypoints are a list separate from the requested waypoints. Items are not matched
  ''' between the two, so the same event object can be added to both.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("PlannedWaypointTransportEvent")>
  Public Property PlannedWaypointTransportEvent() As Collection(Of TransportEventType)
    Get
      Return Me._plannedWaypointTransportEvent
    End Get
    Private Set
      Me._plannedWaypointTransportEvent = value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property PlannedWaypointTransportEventSpecified() As Boolean
    Get
      Return Me.PlannedWaypointTransportEvent.Count <> 0
    End Get
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("ActualDepartureTransportEvent")>
  Public Property ActualDepartureTransportEvent() As TransportEventType
    Get
      Return Me._ActualDepartureTransportEvent
    End Get
    Set
      Me._ActualDepartureTransportEvent = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Unlike the requested and planned waypoints, the actual waypoint is a single event, so only one
  ''' can be recorded per stage and assigning another overwrites it.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("ActualWaypointTransportEvent")>
  Public Property ActualWaypointTransportEvent() As TransportEventType
    Get
      Return Me._ActualWaypointTransportEvent
    End Get
    Set
      Me._ActualWaypointTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("ActualArrivalTransportEvent")>
  Public Property ActualArrivalTransportEvent() As TransportEventType
    Get
      Return Me._ActualArrivalTransportEvent
    End Get
    Set
      Me._ActualArrivalTransportEvent = Value
    End Set
  End Property
  
  ''' <summary>
  ''' A general list of events kept alongside the named ones. Items here are neither matched against
  ''' nor deduplicated with the single-event properties, so the same object can appear in both
  ''' places and is then written twice.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("TransportEvent")>
  Public Property TransportEvent() As Collection(Of TransportEventType)
    Get
      Return Me._transportEvent
    End Get
    Private Set
      Me._transportEvent = value
    End Set
  End Property
  
  ''' <summary>
  ''' Recomputed from Count on every call, so it follows edits to the list without any separate
  ''' bookkeeping.
  ''' </summary>
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property TransportEventSpecified() As Boolean
    Get
      Return Me.TransportEvent.Count <> 0
    End Get
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("EstimatedDepartureTransportEvent")>
  Public Property EstimatedDepartureTransportEvent() As TransportEventType
    Get
      Return Me._EstimatedDepartureTransportEvent
    End Get
    Set
      Me._EstimatedDepartureTransportEvent = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("EstimatedArrivalTransportEvent")>
  Public Property EstimatedArrivalTransportEvent() As TransportEventType
    Get
      Return Me._EstimatedArrivalTransportEvent
    End Get
    Set
      Me._EstimatedArrivalTransportEvent = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Passengers, drivers and crew members are lists of PersonType. ReportingPerson,
  ''' SecurityOfficerPerson, MasterPerson and ShipsSurgeonPerson are single references.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("PassengerPerson")>
  Public Property PassengerPerson() As Collection(Of PersonType)
    Get
      Return Me._passengerPerson
    End Get
    Private Set
      Me._passengerPerson = value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property PassengerPersonSpecified() As Boolean
    Get
      Return Me.PassengerPerson.Count <> 0
    End Get
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("DriverPerson")>
  Public Property DriverPerson() As Collection(Of PersonType)
    Get
      Return Me._driverPerson
    End Get
    Private Set
      Me._driverPerson = value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property DriverPersonSpecified() As Boolean
    Get
      Return Me.DriverPerson.Count <> 0
    End Get
  End Property
  
  ''' <summary>
  ''' Only one reporting person can be held, and a Nothing value leaves the element out.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("ReportingPerson")>
  Public Property ReportingPerson() As PersonType
    Get
      Return Me._ReportingPerson
    End Get
    Set
      Me._ReportingPerson = Value
    End Set
  End Property
  
  ''' <summary>
  ''' The same PersonType object may sit in CrewMemberPerson and also be assigned to MasterPerson or
  ''' SecurityOfficerPerson. The serializer writes a separate full copy under each element, so a
  ''' reader gets distinct objects back.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("CrewMemberPerson")>
  Public Property CrewMemberPerson() As Collection(Of PersonType)
    Get
      Return Me._crewMemberPerson
    End Get
    Private Set
      Me._crewMemberPerson = value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlIgnoreAttribute()>
  Public ReadOnly Property CrewMemberPersonSpecified() As Boolean
    Get
      Return Me.CrewMemberPerson.Count <> 0
    End Get
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("SecurityOfficerPerson")>
  Public Property SecurityOfficerPerson() As PersonType
    Get
      Return Me._SecurityOfficerPerson
    End Get
    Set
      Me._SecurityOfficerPerson = Value
    End Set
  End Property
  
  <System.Xml.Serialization.XmlElementAttribute("MasterPerson")>
  Public Property MasterPerson() As PersonType
    Get
      Return Me._MasterPerson
    End Get
    Set
      Me._MasterPerson = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Like the other single-person properties, this element is omitted when the value is Nothing.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute("ShipsSurgeonPerson")>
  Public Property ShipsSurgeonPerson() As PersonType
    Get
      Return Me._ShipsSurgeonPerson
    End Get
    Set
      Me._ShipsSurgeonPerson = Value
    End Set
  End Property
End Class
