Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' Describes a measurement of temperature.
''' </summary>
<Serializable>
<GeneratedCode("XmlSchemaClassGenerator", "2.1.1144.0")>
<XmlType("TemperatureType", Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<DebuggerStepThrough>
<DesignerCategory("code")>
<XmlInclude(GetType(AdditionalTemperature))>
<XmlInclude(GetType(EmergencyTemperature))>
<XmlInclude(GetType(FlashpointTemperature))>
<XmlInclude(GetType(MaximumTemperature))>
<XmlInclude(GetType(MinimumTemperature))>
<XmlInclude(GetType(Temperature))>
Public Class TemperatureType

    ''' <summary>
    ''' An identifier that further classifies the temperature use.
'''   Usage Note: Special characters may be subject to character encoding.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement(
    "AttributeID",
    Namespace:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property AttributeId As AttributeIdType

    ''' <summary>
    ''' The measured value of the temperature.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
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
    ''' Not written to the XML itself. It reports whether any Description entries exist, so an empty
    ''' collection counts as absent.
    ''' </summary>
    <XmlIgnore>
    Public ReadOnly Property DescriptionSpecified As Boolean
        Get
            ' Count never meets Nothing here, because the constructor creates the collection and
            ' the property has no setter.
            Return Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Description is read-only, so XmlSerializer cannot create it and instead adds parsed elements
    ''' to the existing instance. That instance must therefore exist before deserialization starts.
    ''' </summary>
    Public Sub New()
        Description = New Collection(Of DescriptionType)()
    End Sub


End Class
