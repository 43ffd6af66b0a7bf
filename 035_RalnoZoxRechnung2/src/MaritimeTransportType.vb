Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Information about the Maritime transport in the case where the means of transportation is a Vessel.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("MaritimeTransportType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("MaritimeTransport", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class MaritimeTransportType

    ''' <summary>
    ''' The reference number of a vessel.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "VesselID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property VesselId As VesselIdType

    ''' <summary>
    ''' The name of a vessel.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "VesselName",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property VesselName As VesselNameType

    ''' <summary>
    ''' The radio call sign of a vessel.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "RadioCallSignID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RadioCallSignId As RadioCallSignIdType

    ''' <summary>
    ''' Optional conditions that the ship is required to meet.
    ''' </summary>
    <XmlElement(
    "ShipsRequirements",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public ReadOnly Property ShipsRequirements As Collection(Of ShipsRequirementsType)

    ''' <summary>
    ''' Not written to the XML. It is true only when ShipsRequirements has entries, so an untouched
    ''' list counts as absent.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property ShipsRequirementsSpecified As Boolean
        Get
            ' Count never meets Nothing, since the list is created in the constructor and cannot
            ' be replaced.
            Return ShipsRequirements.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' ShipsRequirements has no setter, so XmlSerializer appends each parsed element to the list
    ''' created here. The other members stay Nothing until assigned and are then left out of the
    ''' output, as no XmlElement here sets IsNullable. RegistryCertificateDocumentReference and
    ''' RegistryPortLocation name no Namespace, so they take this type's aggregate-components
    ''' namespace.
    ''' </summary>
    Public Sub New()
        ShipsRequirements = New Collection(Of ShipsRequirementsType)()
    End Sub

    ''' <summary>
    ''' The gross tonnage of a vessel.
    ''' </summary>
    <XmlElement(
    "GrossTonnageMeasure",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property GrossTonnageMeasure As GrossTonnageMeasureType

    ''' <summary>
    ''' The net tonnage of a vessel.
    ''' </summary>
    <XmlElement(
    "NetTonnageMeasure",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property NetTonnageMeasure As NetTonnageMeasureType

    ''' <summary>
    ''' The Document Reference element Identifies a vessel registry certificate.
    ''' </summary>
    <XmlElement("RegistryCertificateDocumentReference")>
    Public Property RegistryCertificateDocumentReference As DocumentReferenceType

    ''' <summary>
    ''' The Location element Identifies the registry port location of a vessel.
    ''' </summary>
    <XmlElement("RegistryPortLocation")>
    Public Property RegistryPortLocation As LocationType

End Class
