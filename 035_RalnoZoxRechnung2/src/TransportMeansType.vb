Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' A means of transport is a physical entity used for transportation of goods or persons (e.g. Road or Rail transport).
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TransportMeansType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlInclude(GetType(ApplicableTransportMeans))>
<XmlInclude(GetType(TransportMeans))>
Public Class TransportMeansType

    ''' <summary>
    ''' Identifier for journey.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "JourneyID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property JourneyId As JourneyIdType

    ''' <summary>
    ''' The identifier of the nationality to which the means of transportation is registered.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "RegistrationNationalityID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RegistrationNationalityId As RegistrationNationalityIdType

    ''' <summary>
    ''' The name of the nationality to which the means of transportation is registered.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "RegistrationNationality",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public ReadOnly Property RegistrationNationality As Collection(Of RegistrationNationalityType)

    ''' <summary>
    ''' Excluded from the XML. It becomes true once RegistrationNationality holds at least one
    ''' entry.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property RegistrationNationalitySpecified As Boolean
        Get
            ' Reads through the property and relies on the constructor having filled the backing
            ' field. Without that, this getter would throw.
            Return RegistrationNationality.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both collection properties are read-only, so this is the only place they are created.
    ''' XmlSerializer appends parsed elements to these instances. The Specified getters would throw
    ''' if either were Nothing.
    ''' </summary>
    Public Sub New()
        ' Assigns the backing field of the read-only auto property directly, which has the same
        ' effect as assigning RegistrationNationality inside the constructor.
        _registrationNationality = New Collection(Of RegistrationNationalityType)()
        ' MeasurementDimension is declared further down, but its backing field already exists, so
        ' its position in the class does not matter.
        _measurementDimension = New Collection(Of DimensionType)()
    End Sub

    ''' <summary>
    ''' An identifier for the direction in which the means of transportation is travelling.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "DirectionCode",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property DirectionCode As DirectionCodeType

    ''' <summary>
    ''' A code specifying the type of the means of transport.
    ''' </summary>
    <XmlElement(
    "TransportMeansTypeCode",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TransportMeansTypeCode As TransportMeansTypeCodeType

    ''' <summary>
    ''' A code specifying the main carrier service for this consignment or this item.
'''   Usage Note: This code state the transport services provided by the shipper to the receiver.
    ''' </summary>
    <XmlElement(
    "TradeServiceCode",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TradeServiceCode As TradeServiceCodeType

    ''' <summary>
    ''' Information about vehicle and cargo storage.
    ''' </summary>
    <XmlElement("Stowage")>
    Public Property Stowage As StowageType

    ''' <summary>
    ''' Information about the Air transport means used.
    ''' </summary>
    <XmlElement("AirTransport")>
    Public Property AirTransport As AirTransportType

    ''' <summary>
    ''' Information about the Road transport means used.
    ''' </summary>
    <XmlElement("RoadTransport")>
    Public Property RoadTransport As RoadTransportType

    ''' <summary>
    ''' Information about the Rail transport means used.
    ''' </summary>
    <XmlElement("RailTransport")>
    Public Property RailTransport As RailTransportType

    ''' <summary>
    ''' Information about the Maritime transport means used.
    ''' </summary>
    <XmlElement("MaritimeTransport")>
    Public Property MaritimeTransport As MaritimeTransportType

    ''' <summary>
    ''' Information about the owner of the transport means.
    ''' </summary>
    <XmlElement("OwnerParty")>
    Public Property OwnerParty As PartyType

    ''' <summary>
    ''' Provides information about the dimensions of this transport means.
    ''' </summary>
    <XmlElement("MeasurementDimension")>
    Public ReadOnly Property MeasurementDimension As Collection(Of DimensionType)

    ''' <summary>
    ''' Excluded from the XML. It reports whether any dimension of the transport means has been
    ''' added.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property MeasurementDimensionSpecified As Boolean
        Get
            Return MeasurementDimension.Count <> 0
        End Get
    End Property
End Class
