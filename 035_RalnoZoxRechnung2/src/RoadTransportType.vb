Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Information about the Road transport in the case where the means of transport is a Truck or Van.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("RoadTransportType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("RoadTransport", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RoadTransportType

    ''' <summary>
    ''' The identifier assigned to a motor vehicle to identify it within a state, province, etc., Road licensing authority or department.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement(
    "LicensePlateID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property LicensePlateId As LicensePlateIdType
End Class
