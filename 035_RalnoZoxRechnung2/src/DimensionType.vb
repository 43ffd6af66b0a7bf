Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Information about a physical measurement of an object.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("DimensionType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlInclude(GetType(Dimension))>
<XmlInclude(GetType(FloorSpaceMeasurementDimension))>
<XmlInclude(GetType(MeasurementDimension))>
<XmlInclude(GetType(PalletSpaceMeasurementDimension))>
<XmlInclude(GetType(RangeDimension))>
<XmlInclude(GetType(TotalCapacityDimension))>
Public Class DimensionType

    ''' <summary>
    ''' An identifier that further classifies the measurement.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement(
    "AttributeID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AttributeId As AttributeIdType

    ''' <summary>
    ''' A numeric measure value.
    ''' </summary>
    <XmlElement(
    "Measure",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Measure As MeasureType

    ''' <summary>
    ''' Text that further defines or otherwise clarifies the value.
    ''' </summary>
    <XmlElement(
    "Description",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public ReadOnly Property Description As Collection(Of DescriptionType)

    ''' <summary>
    ''' Kept out of the XML. It is true only once at least one Description has been added, so a new
    ''' instance reports no descriptions.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            ' Never sees Nothing, because the constructor always creates the list and no setter
            ' can replace it.
            Return Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Creates the only Description list this object will have. Callers and XmlSerializer add to it
    ''' rather than replacing it. MinimumMeasure and MaximumMeasure stay Nothing until set, and a
    ''' Nothing member is left out of the written XML.
    ''' </summary>
    Public Sub New()
        Description = New Collection(Of DescriptionType)()
    End Sub


    ''' <summary>
    ''' The starting or lowest measure in a range of values.
    ''' </summary>
    <XmlElement(
    "MinimumMeasure",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MinimumMeasure As MinimumMeasureType

    ''' <summary>
    ''' The final or highest measure in a range of values.
    ''' </summary>
    <XmlElement(
    "MaximumMeasure",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property MaximumMeasure As MaximumMeasureType

End Class
