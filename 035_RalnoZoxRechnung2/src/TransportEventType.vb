' Describes a UBL transport event for XmlSerializer. The identification ID, occurrence date and
' time, event type code, completion indicator, reported shipment, location and signature are
' single values, while descriptions, current statuses, contacts and periods are lists created with
' the object. Each list pairs with a read-only Specified property that turns False while the list
' is empty, which lets the serializer omit those elements. The XmlInclude list registers the
' derived event classes, so an object of any of them held where a TransportEventType is declared
' is written with an xsi:type marker and read back as that class.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel.DataAnnotations
''' <summary>
''' Each XmlInclude adds a derived class to the serializer's known types; an instance of a subclass
''' not on this list makes serialization fail when it appears where TransportEventType is declared.
''' </summary>
<System.SerializableAttribute(),
System.Diagnostics.DebuggerStepThroughAttribute(),
System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
System.ComponentModel.DesignerCategoryAttribute("code"),
System.Xml.Serialization.XmlTypeAttribute("TransportEventType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(PlannedDeliveryTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedDeliveryTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(DeliveryTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedArrivalTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedArrivalTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(PlannedArrivalTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(PlannedPickupTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedPickupTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(UpdatedPickupTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(AvailabilityTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualPickupTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(PickupTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(ReceiptTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(WarehousingTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(StorageTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(QuarantineTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(HandlingTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(DetentionTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(LoadingTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(PositioningTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(OptionalTakeoverTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(TakeoverTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualDepartureTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(PlannedDepartureTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedDepartureTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(EstimatedDepartureTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(RequestedWaypointTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(AcceptanceTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(ExaminationTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(ExportationTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(DischargeTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualArrivalTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(UpdatedDeliveryTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(DropoffTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(ActualWaypointTransportEvent)),
System.Xml.Serialization.XmlIncludeAttribute(GetType(PlannedWaypointTransportEvent))>
Public Class TransportEventType

    ''' <summary>
    ''' No XmlElement Order is given, so the element sequence follows the members as the serializer
    ''' reflects them, which in practice is declaration order; moving a property can reorder the
    ''' written XML.
    ''' </summary>
    Private _IdentificationId As IdentificationIdType


    Private _OccurrenceDate As OccurrenceDateType

    Private _OccurrenceTime As OccurrenceTimeType

    Private _TransportEventTypeCode As TransportEventTypeCodeType

    ''' <summary>
    ''' Every list field here is created with the instance and replaced only by a private setter
    ''' that this class never calls, so the Specified getters below can read Count safely against
    ''' Nothing.
    ''' </summary>
    Private _description As Collection(Of DescriptionType) = New Collection(Of DescriptionType)

    Private _CompletionIndicator As CompletionIndicatorType

    Private _ReportedShipment As ShipmentType

    Private _currentStatus As Collection(Of StatusType) = New Collection(Of StatusType)

    Private _contact As Collection(Of ContactType) = New Collection(Of ContactType)

    Private _Location As LocationType

    Private _Signature As SignatureType

    Private _period As Collection(Of PeriodType) = New Collection(Of PeriodType)

    ''' <summary>
    ''' Written as IdentificationID in the basic-components namespace; no Required attribute is
    ''' applied, so DataAnnotations validation accepts Nothing here, unlike the ID properties of the
    ''' customs declaration and signature classes.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("IdentificationID", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property IdentificationId() As IdentificationIdType
        Get
            Return Me._IdentificationId
        End Get
        Set(ByVal value As IdentificationIdType)
            Me._IdentificationId = value
        End Set
    End Property

    ''' <summary>
    ''' OccurrenceDate and OccurrenceTime are independent properties, and nothing in this class ties
    ''' one to the other.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("OccurrenceDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OccurrenceDate() As OccurrenceDateType
        Get
            Return Me._OccurrenceDate
        End Get
        Set(ByVal value As OccurrenceDateType)
            Me._OccurrenceDate = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("OccurrenceTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property OccurrenceTime() As OccurrenceTimeType
        Get
            Return Me._OccurrenceTime
        End Get
        Set(ByVal value As OccurrenceTimeType)
            Me._OccurrenceTime = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("TransportEventTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TransportEventTypeCode() As TransportEventTypeCodeType
        Get
            Return Me._TransportEventTypeCode
        End Get
        Set(ByVal value As TransportEventTypeCodeType)
            Me._TransportEventTypeCode = value
        End Set
    End Property

    ''' <summary>
    ''' The private setter keeps the collection instance fixed; descriptions are added to it, by
    ''' callers or by XmlSerializer through the getter.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' After one DescriptionType is added, this returns True and one Description element is
    ''' written; once the list is cleared it returns False and the element is left out.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Me.Description.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("CompletionIndicator", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CompletionIndicator() As CompletionIndicatorType
        Get
            Return Me._CompletionIndicator
        End Get
        Set(ByVal value As CompletionIndicatorType)
            Me._CompletionIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' ReportedShipment, CurrentStatus, Contact, Location, Signature and Period have no Namespace,
    ''' so they are written in the aggregate-components namespace from the class's XmlType.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("ReportedShipment")>
    Public Property ReportedShipment() As ShipmentType
        Get
            Return Me._ReportedShipment
        End Get
        Set(ByVal value As ShipmentType)
            Me._ReportedShipment = value
        End Set
    End Property

    ''' <summary>
    ''' Items are declared as StatusType, so Status or CurrentStatus instances added here depend on
    ''' the XmlInclude list on StatusType to be written with their own type; the property name only
    ''' coincides with the CurrentStatus class.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("CurrentStatus")>
    Public Property CurrentStatus() As Collection(Of StatusType)
        Get
            Return Me._currentStatus
        End Get
        Private Set(ByVal value As Collection(Of StatusType))
            Me._currentStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Reads Count of the list created with the object; False means no CurrentStatus elements are
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property CurrentStatusSpecified() As Boolean
        Get
            Return Me.CurrentStatus.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Contact")>
    Public Property Contact() As Collection(Of ContactType)
        Get
            Return Me._contact
        End Get
        Private Set(ByVal value As Collection(Of ContactType))
            Me._contact = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property ContactSpecified() As Boolean
        Get
            Return Me.Contact.Count <> 0
        End Get
    End Property

    <System.Xml.Serialization.XmlElementAttribute("Location")>
    Public Property Location() As LocationType
        Get
            Return Me._Location
        End Get
        Set(ByVal value As LocationType)
            Me._Location = value
        End Set
    End Property

    ''' <summary>
    ''' The element name Signature comes from this attribute; SignatureType's own XmlRoot applies
    ''' only when a signature is serialized on its own.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Signature")>
    Public Property Signature() As SignatureType
        Get
            Return Me._Signature
        End Get
        Set(ByVal value As SignatureType)
            Me._Signature = value
        End Set
    End Property

    ''' <summary>
    ''' Each PeriodType item becomes one Period element, written in insertion order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Period")>
    Public Property Period() As Collection(Of PeriodType)
        Get
            Return Me._period
        End Get
        Private Set(ByVal value As Collection(Of PeriodType))
            Me._period = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the four list properties in this class has a Specified flag like this one, computed
    ''' from Count and never stored.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>
    Public ReadOnly Property PeriodSpecified() As Boolean
        Get
            Return Me.Period.Count <> 0
        End Get
    End Property
End Class
