' Holds the forecast-related criteria of an exception criteria line, which
' ExceptionCriteriaLineType exposes through its ForecastExceptionCriterionLine property. It is a
' flat set of code and quantity children that XmlSerializer reads and writes, all in the
' basic-components namespace. Because it has no collections, it needs no Specified flags.
' ForecastPurposeCode, ForecastTypeCode and DataSourceCode are Required for DataAnnotations
' validation, while the other two are optional.
Imports System.ComponentModel.DataAnnotations
Imports System.Xml.Serialization

<Serializable(), _
XmlType("ForecastExceptionCriterionLineType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"), _
System.CodeDom.Compiler.GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0"), _
System.Diagnostics.DebuggerStepThrough(), _
System.ComponentModel.DesignerCategory("code"), _
XmlRoot("ForecastExceptionCriterionLine", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")> _
Public Class ForecastExceptionCriterionLineType

    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create instances. It has nothing
    ''' to set because no member is a collection.
    ''' </summary>
    Public Sub New()
    End Sub

    Private _ForecastPurposeCode As ForecastPurposeCodeType


    ''' <summary>
    ''' Validation fails when this is Nothing. AllowEmptyStrings only affects string values, so it
    ''' changes nothing for this code object.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), _
    XmlElement("ForecastPurposeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ForecastPurposeCode() As ForecastPurposeCodeType
        Get
            Return Me._ForecastPurposeCode
        End Get
        Set(value As ForecastPurposeCodeType)
            Me._ForecastPurposeCode = value
        End Set
    End Property

    Private _ForecastTypeCode As ForecastTypeCodeType


    <Required(AllowEmptyStrings:=True), _
     XmlElement("ForecastTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ForecastTypeCode() As ForecastTypeCodeType
        Get
            Return Me._ForecastTypeCode
        End Get
        Set(value As ForecastTypeCodeType)
            Me._ForecastTypeCode = value
        End Set
    End Property

    Private _ComparisonDataSourceCode As ComparisonDataSourceCodeType


    ''' <summary>
    ''' Optional: when it is Nothing the serializer writes no ComparisonDataSourceCode element.
    ''' </summary>
    <XmlElement("ComparisonDataSourceCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property ComparisonDataSourceCode() As ComparisonDataSourceCodeType
        Get
            Return Me._ComparisonDataSourceCode
        End Get
        Set(value As ComparisonDataSourceCodeType)
            Me._ComparisonDataSourceCode = value
        End Set
    End Property

    Private _DataSourceCode As DataSourceCodeType

    ''' <summary>
    ''' Required like the purpose and type codes, so a line missing its data source code fails
    ''' validation.
    ''' </summary>
    <Required(AllowEmptyStrings:=True), _
    XmlElement("DataSourceCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property DataSourceCode() As DataSourceCodeType
        Get
            Return Me._DataSourceCode
        End Get
        Set(value As DataSourceCodeType)
            Me._DataSourceCode = value
        End Set
    End Property

    Private _TimeDeltaDaysQuantity As TimeDeltaDaysQuantityType


    ''' <summary>
    ''' Optional day-count quantity, omitted from the XML when it is Nothing.
    ''' </summary>
    <XmlElement("TimeDeltaDaysQuantity", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")> _
    Public Property TimeDeltaDaysQuantity() As TimeDeltaDaysQuantityType
        Get
            Return Me._TimeDeltaDaysQuantity
        End Get
        Set(value As TimeDeltaDaysQuantityType)
            Me._TimeDeltaDaysQuantity = value
        End Set
    End Property

End Class
