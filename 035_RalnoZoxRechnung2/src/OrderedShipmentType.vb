' Maps a UBL ordered shipment to XML as one required Shipment element followed by any number of
' Package elements. The package list is created in the constructor and filled through its getter,
' and PackageSpecified tells XmlSerializer to skip Package output when the list is empty.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("OrderedShipmentType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlRoot("OrderedShipment", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class OrderedShipmentType
    <XmlIgnore()>
    Private _package As Collection(Of PackageType)

    <XmlElement("Shipment")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Shipment As ShipmentType

    <XmlElement("Package")>
    Public Property [Package] As Collection(Of PackageType)
        Get
            Return _package
        End Get
        Private Set(value As Collection(Of PackageType))
            _package = value
        End Set
    End Property

    ''' <summary>
    ''' Count is read without a null check. This works because the constructor always assigns the
    ''' list and only the private setter can replace it.
    ''' </summary>
    <XmlIgnore()>
    Public ReadOnly Property PackageSpecified As Boolean
        Get
            Return Me.Package.Count <> 0
        End Get
    End Property

    Public Sub New()
        _package = New Collection(Of PackageType)()
    End Sub
End Class
