' Describes one segment of a transport as an XML-serializable object: a required sequence number,
' transportation service and service provider party, an optional plan reference ID and referenced
' consignment, and any number of shipment stages. The sequence number and plan reference are
' written in the UBL basic-components namespace; the other elements use the aggregate-components
' namespace from the type attribute. Properties pass values straight through to their fields. The
' constructor creates the shipment stage collection, which ShipmentStageSpecified reads to decide
' whether any ShipmentStage elements are written.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0"),
 System.SerializableAttribute(),
 System.Xml.Serialization.XmlTypeAttribute("TransportationSegmentType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlRootAttribute("TransportationSegment", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class TransportationSegmentType

    Private _SequenceNumeric As SequenceNumericType

    Private _TransportExecutionPlanReferenceId As TransportExecutionPlanReferenceIdType

    Private _TransportationService As TransportationServiceType

    Private _TransportServiceProviderParty As PartyType

    Private _ReferencedConsignment As ConsignmentType

    ''' <summary>
    ''' Backing list for ShipmentStage, set to an empty collection by the constructor and
    ''' replaceable only through the private setter, so it is not Nothing after construction.
    ''' </summary>
    <XmlIgnore>
    Private _shipmentStage As Collection(Of ShipmentStageType)

    ''' <summary>
    ''' Required applies only when DataAnnotations validation is run; XmlSerializer ignores it and
    ''' omits the element if the value is Nothing.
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
    ''' The element name ends in "ID" while the property uses "Id", so the XML name comes from this
    ''' attribute, not the property name.
    ''' </summary>
    <XmlElement("TransportExecutionPlanReferenceID", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TransportExecutionPlanReferenceId() As TransportExecutionPlanReferenceIdType
        Get
            Return Me._TransportExecutionPlanReferenceId
        End Get
        Set(value As TransportExecutionPlanReferenceIdType)
            Me._TransportExecutionPlanReferenceId = value
        End Set
    End Property

    ''' <summary>
    ''' Required for validation only, like SequenceNumeric; without a namespace the element goes
    ''' into the aggregate-components namespace.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <XmlElement("TransportationService")>
    Public Property TransportationService() As TransportationServiceType
        Get
            Return Me._TransportationService
        End Get
        Set(value As TransportationServiceType)
            Me._TransportationService = value
        End Set
    End Property

    <System.ComponentModel.DataAnnotations.Required(AllowEmptyStrings:=True)>
    <XmlElement("TransportServiceProviderParty")>
    Public Property TransportServiceProviderParty() As PartyType
        Get
            Return Me._TransportServiceProviderParty
        End Get
        Set(value As PartyType)
            Me._TransportServiceProviderParty = value
        End Set
    End Property

    <XmlElement("ReferencedConsignment")>
    Public Property ReferencedConsignment() As ConsignmentType
        Get
            Return Me._ReferencedConsignment
        End Get
        Set(value As ConsignmentType)
            Me._ReferencedConsignment = value
        End Set
    End Property

    ''' <summary>
    ''' Stages are written as repeated ShipmentStage elements with no wrapper; on reading, items are
    ''' added to the collection returned by the getter since the setter is private.
    ''' </summary>
    <XmlElement("ShipmentStage")>
    Public Property ShipmentStage() As Collection(Of ShipmentStageType)
        Get
            Return Me._shipmentStage
        End Get
        Private Set(value As Collection(Of ShipmentStageType))
            Me._shipmentStage = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer checks this by name before writing ShipmentStage; an empty collection gives
    ''' Count 0, so False, and no element is emitted.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property ShipmentStageSpecified() As Boolean
        Get
            Return Me.ShipmentStage.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creating the list here lets ShipmentStageSpecified call Count safely and gives
    ''' deserialization an existing collection to add stages to.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me._shipmentStage = New Collection(Of ShipmentStageType)
    End Sub
End Class
