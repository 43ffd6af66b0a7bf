' Holds one transport schedule entry as an XML-serializable object: a required sequence number and
' status location, an optional reference date, time and reliability percentage, any number of
' remarks, and six optional transport events covering actual, estimated and planned arrival and
' departure. Simple values are written in the UBL basic-components namespace, while the location
' and the events take the aggregate-components namespace from the type attribute. Each property
' stores and returns its backing field without checks, so every rule here comes from the
' attributes. The constructor creates the remarks collection, which RemarksSpecified reads to
' decide whether any Remarks elements are written.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute("TransportScheduleType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("TransportSchedule", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TransportScheduleType

    Private _SequenceNumeric As SequenceNumericType

    Private _ReferenceDate As ReferenceDateType

    Private _ReferenceTime As ReferenceTimeType

    Private _ReliabilityPercent As ReliabilityPercentType

    ''' <summary>
    ''' Backing list for Remarks; the constructor fills it with an empty collection and only the
    ''' private Remarks setter can replace it, so it stays non-Nothing after construction.
    ''' </summary>
    <XmlIgnore>
    Private _remarks As Collection(Of RemarksType)

    Private _StatusLocation As LocationType

    Private _ActualArrivalTransportEvent As TransportEventType

    Private _ActualDepartureTransportEvent As TransportEventType

    Private _EstimatedDepartureTransportEvent As TransportEventType

    Private _EstimatedArrivalTransportEvent As TransportEventType

    Private _PlannedDepartureTransportEvent As TransportEventType

    Private _PlannedArrivalTransportEvent As TransportEventType

    ''' <summary>
    ''' Required marks this as mandatory only for DataAnnotations validation; XmlSerializer does not
    ''' consult it, so a Nothing value is simply omitted from the output instead of raising an
    ''' error.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <XmlElement("SequenceNumeric", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SequenceNumeric() As SequenceNumericType
        Get
            Return Me._SequenceNumeric
        End Get
        Set(value As SequenceNumericType)
            Me._SequenceNumeric = value
        End Set
    End Property

    ''' <summary>
    ''' Optional: when Nothing, no ReferenceDate element is written; the explicit namespace puts it
    ''' in CommonBasicComponents-2 rather than the type's own namespace.
    ''' </summary>
    <XmlElement("ReferenceDate", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReferenceDate() As ReferenceDateType
        Get
            Return Me._ReferenceDate
        End Get
        Set(value As ReferenceDateType)
            Me._ReferenceDate = value
        End Set
    End Property

    <XmlElement("ReferenceTime", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReferenceTime() As ReferenceTimeType
        Get
            Return Me._ReferenceTime
        End Get
        Set(value As ReferenceTimeType)
            Me._ReferenceTime = value
        End Set
    End Property

    <XmlElement("ReliabilityPercent", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ReliabilityPercent() As ReliabilityPercentType
        Get
            Return Me._ReliabilityPercent
        End Get
        Set(value As ReliabilityPercentType)
            Me._ReliabilityPercent = value
        End Set
    End Property

    ''' <summary>
    ''' Each item becomes its own Remarks element with no wrapping element; because the setter is
    ''' private, the serializer reads the existing collection through the getter and adds items to
    ''' it.
    ''' </summary>
    <XmlElement("Remarks", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Remarks() As Collection(Of RemarksType)
        Get
            Return Me._remarks
        End Get
        Private Set(value As Collection(Of RemarksType))
            Me._remarks = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer pairs this with Remarks by name and writes no Remarks elements when it returns
    ''' False; a new instance has Count 0 and so returns False until an item is added.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property RemarksSpecified() As Boolean
        Get
            Return Remarks.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creating the collection here keeps Remarks non-Nothing, so RemarksSpecified can call Count
    ''' without a null check and deserialization has a list to add items to.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me._remarks = New Collection(Of RemarksType)
    End Sub

    ''' <summary>
    ''' With no namespace given, StatusLocation is written in the aggregate-components namespace
    ''' from XmlType; like SequenceNumeric it is required only for DataAnnotations validation.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <XmlElement("StatusLocation")>
    Public Property StatusLocation() As LocationType
        Get
            Return Me._StatusLocation
        End Get
        Set(value As LocationType)
            Me._StatusLocation = value
        End Set
    End Property

    ''' <summary>
    ''' All six event properties share TransportEventType; only the element name records whether an
    ''' event is actual, estimated or planned, and whether it marks arrival or departure.
    ''' </summary>
    <XmlElement("ActualArrivalTransportEvent")>
    Public Property ActualArrivalTransportEvent() As TransportEventType
        Get
            Return Me._ActualArrivalTransportEvent
        End Get
        Set(value As TransportEventType)
            Me._ActualArrivalTransportEvent = value
        End Set
    End Property

    <XmlElement("ActualDepartureTransportEvent")>
    Public Property ActualDepartureTransportEvent() As TransportEventType
        Get
            Return Me._ActualDepartureTransportEvent
        End Get
        Set(value As TransportEventType)
            Me._ActualDepartureTransportEvent = value
        End Set
    End Property

    <XmlElement("EstimatedDepartureTransportEvent")>
    Public Property EstimatedDepartureTransportEvent() As TransportEventType
        Get
            Return Me._EstimatedDepartureTransportEvent
        End Get
        Set(value As TransportEventType)
            Me._EstimatedDepartureTransportEvent = value
        End Set
    End Property

    <XmlElement("EstimatedArrivalTransportEvent")>
    Public Property EstimatedArrivalTransportEvent() As TransportEventType
        Get
            Return Me._EstimatedArrivalTransportEvent
        End Get
        Set(value As TransportEventType)
            Me._EstimatedArrivalTransportEvent = value
        End Set
    End Property

    <XmlElement("PlannedDepartureTransportEvent")>
    Public Property PlannedDepartureTransportEvent() As TransportEventType
        Get
            Return Me._PlannedDepartureTransportEvent
        End Get
        Set(value As TransportEventType)
            Me._PlannedDepartureTransportEvent = value
        End Set
    End Property

    <XmlElement("PlannedArrivalTransportEvent")>
    Public Property PlannedArrivalTransportEvent() As TransportEventType
        Get
            Return Me._PlannedArrivalTransportEvent
        End Get
        Set(value As TransportEventType)
            Me._PlannedArrivalTransportEvent = value
        End Set
    End Property
End Class
