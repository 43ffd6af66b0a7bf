Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Information about the Rail transport in the case where the means of transport is a Train.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("RailTransportType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlRoot("RailTransport", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class RailTransportType

    ''' <summary>
    ''' An identifier for a train.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement(
    "TrainID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TrainId As TrainIdType

    ''' <summary>
    ''' An identifier for a railcar.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <XmlElement(
    "RailCarID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property RailCarId As RailCarIdType

End Class
