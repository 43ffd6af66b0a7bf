Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Information about the Air transport in the case where the means of transport is an Aircraft.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("AirTransportType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("AirTransport", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class AirTransportType

    ''' <summary>
    ''' An identifier for an aircraft.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement(
    "AircraftID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AircraftId As AircraftIdType

End Class
