Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Information about vehicle and cargo storage.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("StowageType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("Stowage", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class StowageType

    ''' <summary>
    ''' The identifier of a target location for a place on the vehicle or container for cargo storage.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "LocationID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LocationId As LocationIdType

    ''' <summary>
    ''' A specific location for a place on the vehicle or container for cargo storage.
    ''' </summary>
    <XmlElement(
    "Location",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public ReadOnly Property Location As Collection(Of LocationType)

    ''' <summary>
    ''' Not serialized. It stays false while Location is empty.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property LocationSpecified As Boolean
        Get
            Return Location.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both lists are created before any caller or XmlSerializer can reach them. Because the
    ''' properties have no setters, reading XML appends to these instances.
    ''' </summary>
    Public Sub New()
        Location = New Collection(Of LocationType)()
        ' This holds the storage space available on the transport means, not the size of the
        ' transport means itself, which TransportMeansType keeps separately.
        MeasurementDimension = New Collection(Of DimensionType)()
    End Sub

    ''' <summary>
    ''' Provides information about the storage dimensions available on this transport means.
    ''' </summary>
    <XmlElement("MeasurementDimension")>
    Public ReadOnly Property MeasurementDimension As Collection(Of DimensionType)

    ''' <summary>
    ''' Not serialized. It becomes true once at least one storage dimension is present.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property MeasurementDimensionSpecified As Boolean
        Get
            Return MeasurementDimension.Count <> 0
        End Get
    End Property
End Class
