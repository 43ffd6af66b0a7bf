' Models one UBL item information request line as a class mapped by XmlSerializer: four optional
' code elements in the CommonBasicComponents namespace, then repeated Period and SalesItem
' elements. The constructor creates both lists and their setters are private, so callers and the
' serializer fill them through the getters rather than replacing them.
Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<Serializable()>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("ItemInformationRequestLineType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough()>
<DesignerCategory("code")>
<XmlRoot("ItemInformationRequestLine", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class ItemInformationRequestLineType
    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property TimeFrequencyCode As TimeFrequencyCodeType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property SupplyChainActivityTypeCode As SupplyChainActivityTypeCodeType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ForecastTypeCode As ForecastTypeCodeType

    <XmlElement(Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property PerformanceMetricTypeCode As PerformanceMetricTypeCodeType

    <XmlIgnore()>
    Private _period As Collection(Of PeriodType)

    <XmlIgnore()>
    Private _salesItem As Collection(Of SalesItemType)

    ''' <summary>
    ''' With no Namespace argument, each Period element takes this type's CommonAggregateComponents
    ''' namespace. Required only rejects Nothing under DataAnnotations validation, and the
    ''' constructor always supplies a list, so an empty list passes validation even though
    ''' serialization then writes no Period element.
    ''' </summary>
    <XmlElement("Period")>
    <Required(AllowEmptyStrings:=True)>
    Public Property Period As Collection(Of PeriodType)
        Get
            Return _period
        End Get
        Private Set(value As Collection(Of PeriodType))
            _period = value
        End Set
    End Property

    Public Sub New()
        _period = New Collection(Of PeriodType)()
        _salesItem = New Collection(Of SalesItemType)()
    End Sub

    <XmlElement("SalesItem")>
    <Required(AllowEmptyStrings:=True)>
    Public Property SalesItem As Collection(Of SalesItemType)
        Get
            Return _salesItem
        End Get
        Private Set(value As Collection(Of SalesItemType))
            _salesItem = value
        End Set
    End Property
End Class
