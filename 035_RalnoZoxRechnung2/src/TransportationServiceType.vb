' Holds one UBL transportation service as a plain data object that XmlSerializer maps to and from
' the aggregate TransportationServiceType element. Its single-valued parts go into the basic
' components namespace, and its nested aggregates go under the type's own aggregate namespace.
' Single-valued parts are get/set properties backed by fields that start as Nothing. Each
' repeating part is a Collection created with the object and exposed through a getter with a
' private setter, plus a read-only companion ending in Specified that the serializer checks before
' writing it. The XmlInclude list lets the serializer accept the five listed types wherever this
' type is expected.
Imports System.Collections.ObjectModel
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization


'''<summary>
'''Details of transport services that the logistics service customer ordered.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute("TransportationServiceType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents"& _ 
    "-2"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AdditionalTransportationService)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FinalDeliveryTransportationService)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MainTransportationService)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OriginalDespatchTransportationService)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TransportationService))>  _
Public Class TransportationServiceType
    
    ''' <summary>
    ''' Single-valued fields like this one stay Nothing until assigned, and XmlSerializer writes no
    ''' element for a member left Nothing, so an unset code does not appear in the output.
    ''' </summary>
    Private _TransportServiceCode As TransportServiceCodeType
    
    Private _TariffClassCode As TariffClassCodeType
    
    Private _Priority As PriorityType
    
    Private _FreightRateClassCode As FreightRateClassCodeType
    
    ''' <summary>
    ''' XmlSerializer reads only public members, so these XmlIgnore marks on private fields have no
    ''' effect, and the data reaches the XML through the public property. Creating the collection
    ''' here matters because the getter and the Specified check use it with no null test.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _transportationServiceDescription As Collection(Of TransportationServiceDescriptionType) = New Collection(Of TransportationServiceDescriptionType)
    Private _TransportationServiceDetailsUri As TransportationServiceDetailsUriType
    
    Private _NominationDate As NominationDateType
    
    Private _NominationTime As NominationTimeType
    
    Private _Name As NameType
    
    Private _SequenceNumeric As SequenceNumericType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _transportEquipment As Collection(Of TransportEquipmentType) = New Collection(Of TransportEquipmentType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _supportedTransportEquipment As Collection(Of TransportEquipmentType) = New Collection(Of TransportEquipmentType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _unsupportedTransportEquipment As Collection(Of TransportEquipmentType) = New Collection(Of TransportEquipmentType)
    
    ''' <summary>
    ''' Commodity classifications follow the same three-list split as equipment, each list written
    ''' under its own element name.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _commodityClassification As Collection(Of CommodityClassificationType) = New Collection(Of CommodityClassificationType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _supportedCommodityClassification As Collection(Of CommodityClassificationType) = New Collection(Of CommodityClassificationType)
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _unsupportedCommodityClassification As Collection(Of CommodityClassificationType) = New Collection(Of CommodityClassificationType)
    ''' <summary>
    ''' This is a single DimensionType rather than a collection, so at most one
    ''' TotalCapacityDimension element is written and there is no Specified companion. Whether it
    ''' appears depends only on whether the field is Nothing.
    ''' </summary>
    Private _TotalCapacityDimension As DimensionType
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _shipmentStage As Collection(Of ShipmentStageType) = New Collection(Of ShipmentStageType)
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _transportEvent As Collection(Of TransportEventType) = New Collection(Of TransportEventType)
    
    ''' <summary>
    ''' Like the period below, this holds one party object at most, and assigning through the setter
    ''' replaces the previous one outright.
    ''' </summary>
    Private _ResponsibleTransportServiceProviderParty As PartyType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _environmentalEmission As Collection(Of EnvironmentalEmissionType) = New Collection(Of EnvironmentalEmissionType)
    
    Private _EstimatedDurationPeriod As PeriodType
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Private _scheduledServiceFrequency As Collection(Of ServiceFrequencyType) = New Collection(Of ServiceFrequencyType)
    
    ''' <summary>
    ''' RequiredAttribute is a DataAnnotations rule that XmlSerializer ignores, so it only matters
    ''' when a caller runs validation. AllowEmptyStrings affects only string values, so for this
    ''' non-string type the check fails only when the property is Nothing.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.RequiredAttribute(AllowEmptyStrings:=True),  _
     System.Xml.Serialization.XmlElementAttribute("TransportServiceCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property TransportServiceCode() As TransportServiceCodeType
        Get
            Return Me._TransportServiceCode
        End Get
        Set
            Me._TransportServiceCode = value
        End Set
    End Property
    
    '''<summary>
    '''Code specifying the type  of transport service characteristic.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("TariffClassCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property TariffClassCode() As TariffClassCodeType
        Get
            Return Me._TariffClassCode
        End Get
        Set
            Me._TariffClassCode = value
        End Set
    End Property
    
    '''<summary>
    '''The priority of a transportation service.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("Priority", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Priority() As PriorityType
        Get
            Return Me._Priority
        End Get
        Set
            Me._Priority = value
        End Set
    End Property
    
    '''<summary>
    '''The freight rate class applicable to the estimation and presentation of a
    '''freight charge.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("FreightRateClassCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property FreightRateClassCode() As FreightRateClassCodeType
        Get
            Return Me._FreightRateClassCode
        End Get
        Set
            Me._FreightRateClassCode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Putting XmlElement on a collection makes the serializer write each item as its own sibling
    ''' element with no wrapper. A list of two descriptions therefore yields two
    ''' TransportationServiceDescription elements in the basic components namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("TransportationServiceDescription", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property TransportationServiceDescription() As Collection(Of TransportationServiceDescriptionType)
        Get
            ' Callers fill this list by adding to the returned instance, since the setter cannot
            ' be reached from outside the class.
            Return Me._transportationServiceDescription
        End Get
        Private Set(value As Collection(Of TransportationServiceDescriptionType))
            ' Nothing in this class calls the private setter, so the instance made by the field
            ' initializer lives as long as the object. When reading XML, the serializer fills that
            ' existing instance through the getter.
            Me._transportationServiceDescription = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlSerializer looks for a public Boolean named after a member plus Specified and skips
    ''' writing the member when it is False. XmlIgnore keeps the flag itself out of the XML. With no
    ''' setter, reading XML cannot change the flag, and its value always follows the list.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property TransportationServiceDescriptionSpecified() As Boolean
        Get
            ' An empty list gives False and no element at all, rather than an empty one. After one
            ' description is added the count is 1, the flag is True and one element is written.
            Return Me.TransportationServiceDescription.Count <> 0
        End Get
    End Property
    
    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create instances while reading.
    ''' </summary>
    Public Sub New()
        ' In Visual Basic the field initializers run right after this base call, so every
        ' collection exists before any property can be read.
        MyBase.New
    End Sub
    
    '''<summary>
    '''An identifier for a resource that resides on the web and provides information on
    '''a transportation service.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("TransportationServiceDetailsURI", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property TransportationServiceDetailsUri() As TransportationServiceDetailsUriType
        Get
            Return Me._TransportationServiceDetailsUri
        End Get
        Set
            Me._TransportationServiceDetailsUri = value
        End Set
    End Property
    
    '''<summary>
    '''The date that a particular transportation service is requested.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("NominationDate", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property NominationDate() As NominationDateType
        Get
            Return Me._NominationDate
        End Get
        Set
            Me._NominationDate = value
        End Set
    End Property
    
    '''<summary>
    '''The time that a particular transportation service is requested.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("NominationTime", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property NominationTime() As NominationTimeType
        Get
            Return Me._NominationTime
        End Get
        Set
            Me._NominationTime = value
        End Set
    End Property
    
    '''<summary>
    '''Name of the specific entity.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("Name", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property Name() As NameType
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
        End Set
    End Property
    
    '''<summary>
    '''The sequence number of a transportation service.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("SequenceNumeric", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>  _
    Public Property SequenceNumeric() As SequenceNumericType
        Get
            Return Me._SequenceNumeric
        End Get
        Set
            Me._SequenceNumeric = value
        End Set
    End Property
    
    '''<summary>
    '''The specific type of equipment allocated to the transport service.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("TransportEquipment")>  _
    Public Property TransportEquipment() As Collection(Of TransportEquipmentType)
        Get
            Return Me._transportEquipment
        End Get
        Private Set(value As Collection(Of TransportEquipmentType))
            Me._transportEquipment = value
        End Set
    End Property
    
    ''' <summary>
    ''' The three equipment lists are checked independently, so supported equipment can be written
    ''' while the allocated list is empty.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property TransportEquipmentSpecified() As Boolean
        Get
            Return Me.TransportEquipment.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''The equipment type that a particular logistics service provider can support
    '''following the initial order for transportation.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("SupportedTransportEquipment")>  _
    Public Property SupportedTransportEquipment() As Collection(Of TransportEquipmentType)
        Get
            Return Me._supportedTransportEquipment
        End Get
        Private Set(value As Collection(Of TransportEquipmentType))
            Me._supportedTransportEquipment = value
        End Set
    End Property
    
    ''' <summary>
    ''' Only the supported list is counted here, and items in the other two equipment lists do not
    ''' affect this flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property SupportedTransportEquipmentSpecified() As Boolean
        Get
            Return Me.SupportedTransportEquipment.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''The equipment type that a particular logistics service provider cannot support
    '''following the initial order for transportation.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("UnsupportedTransportEquipment")>  _
    Public Property UnsupportedTransportEquipment() As Collection(Of TransportEquipmentType)
        Get
            Return Me._unsupportedTransportEquipment
        End Get
        Private Set(value As Collection(Of TransportEquipmentType))
            Me._unsupportedTransportEquipment = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property UnsupportedTransportEquipmentSpecified() As Boolean
        Get
            Return Me.UnsupportedTransportEquipment.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''The classification  of the transported commodity in this transportation service.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("CommodityClassification")>  _
    Public Property CommodityClassification() As Collection(Of CommodityClassificationType)
        Get
            Return Me._commodityClassification
        End Get
        Private Set(value As Collection(Of CommodityClassificationType))
            Me._commodityClassification = value
        End Set
    End Property
    
    ''' <summary>
    ''' The classification flags mirror the equipment ones, and each reads only its own list's
    ''' Count.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property CommodityClassificationSpecified() As Boolean
        Get
            Return Me.CommodityClassification.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''The commodity classification that a particular logistics service provider can
    '''support following the initial order for transportation.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("SupportedCommodityClassification")>  _
    Public Property SupportedCommodityClassification() As Collection(Of CommodityClassificationType)
        Get
            Return Me._supportedCommodityClassification
        End Get
        Private Set(value As Collection(Of CommodityClassificationType))
            Me._supportedCommodityClassification = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property SupportedCommodityClassificationSpecified() As Boolean
        Get
            Return Me.SupportedCommodityClassification.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''The commodity classification that a particular logistics service provider
    '''cannot support following the initial order for transportation.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("UnsupportedCommodityClassification")>  _
    Public Property UnsupportedCommodityClassification() As Collection(Of CommodityClassificationType)
        Get
            Return Me._unsupportedCommodityClassification
        End Get
        Private Set(value As Collection(Of CommodityClassificationType))
            Me._unsupportedCommodityClassification = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property UnsupportedCommodityClassificationSpecified() As Boolean
        Get
            Return Me.UnsupportedCommodityClassification.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''Dimension refer to total capacity of the equipment.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("TotalCapacityDimension")>  _
    Public Property TotalCapacityDimension() As DimensionType
        Get
            Return Me._TotalCapacityDimension
        End Get
        Set
            Me._TotalCapacityDimension = value
        End Set
    End Property
    
    '''<summary>
    '''Information on the shipment flow and transportation services.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("ShipmentStage")>  _
    Public Property ShipmentStage() As Collection(Of ShipmentStageType)
        Get
            Return Me._shipmentStage
        End Get
        Private Set(value As Collection(Of ShipmentStageType))
            Me._shipmentStage = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shipment stages are written in the order they were added to the list, and reading XML
    ''' appends them in document order.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property ShipmentStageSpecified() As Boolean
        Get
            Return Me.ShipmentStage.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''Transportation services event reference.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("TransportEvent")>  _
    Public Property TransportEvent() As Collection(Of TransportEventType)
        Get
            Return Me._transportEvent
        End Get
        Private Set(value As Collection(Of TransportEventType))
            Me._transportEvent = value
        End Set
    End Property
    
    ''' <summary>
    ''' Count is read on each call, so the flag reflects items added or removed after construction
    ''' right up to serialization.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property TransportEventSpecified() As Boolean
        Get
            Return Me.TransportEvent.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''Information about the party responsible for executing the transportation service.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("ResponsibleTransportServiceProviderParty")>  _
    Public Property ResponsibleTransportServiceProviderParty() As PartyType
        Get
            Return Me._ResponsibleTransportServiceProviderParty
        End Get
        Set
            Me._ResponsibleTransportServiceProviderParty = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike most members, this one has no summary. Its element carries no explicit namespace, so
    ''' like the other aggregates it is written in the type's own aggregate namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("EnvironmentalEmission")>  _
    Public Property EnvironmentalEmission() As Collection(Of EnvironmentalEmissionType)
        Get
            Return Me._environmentalEmission
        End Get
        Private Set(value As Collection(Of EnvironmentalEmissionType))
            Me._environmentalEmission = value
        End Set
    End Property
    
    ''' <summary>
    ''' Emissions follow the same rule: with zero items, no EnvironmentalEmission element is
    ''' written.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property EnvironmentalEmissionSpecified() As Boolean
        Get
            Return Me.EnvironmentalEmission.Count <> 0
        End Get
    End Property
    
    '''<summary>
    '''The estimated time required by a transportation service.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("EstimatedDurationPeriod")>  _
    Public Property EstimatedDurationPeriod() As PeriodType
        Get
            Return Me._EstimatedDurationPeriod
        End Get
        Set
            Me._EstimatedDurationPeriod = value
        End Set
    End Property
    
    '''<summary>
    '''Repetitive service frequency reference.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute("ScheduledServiceFrequency")>  _
    Public Property ScheduledServiceFrequency() As Collection(Of ServiceFrequencyType)
        Get
            Return Me._scheduledServiceFrequency
        End Get
        Private Set(value As Collection(Of ServiceFrequencyType))
            Me._scheduledServiceFrequency = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is the last of the flags. A schedule with three frequencies gives a count of 3, so the
    ''' flag is True and three ScheduledServiceFrequency elements follow.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public ReadOnly Property ScheduledServiceFrequencySpecified() As Boolean
        Get
            Return Me.ScheduledServiceFrequency.Count <> 0
        End Get
    End Property
End Class
