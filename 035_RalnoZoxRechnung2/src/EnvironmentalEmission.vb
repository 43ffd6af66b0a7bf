' Holds two XmlSerializer-mapped UBL aggregates. The first is an environmental emission with a
' type code, a measured value, descriptions and a list of calculation methods. The second is the
' calculation-method type itself, with two codes and a from/to location pair. The emission class
' creates both of its lists in the constructor and exposes Specified flags, so empty lists are not
' written, and it nests the calculation methods as repeated EmissionCalculationMethod elements.
' Both classes carry XmlRoot, so either can also be serialized on its own.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Diagnostics
Imports System.Runtime.CompilerServices
Imports System.Xml.Serialization
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable>
<DebuggerStepThroughAttribute>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(TypeName:="EnvironmentalEmissionType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRootAttribute(ElementName:="EnvironmentalEmission", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class EnvironmentalEmissionType
    Private _EnvironmentalEmissionTypeCode As EnvironmentalEmissionTypeCodeType
    Private _ValueMeasure As ValueMeasureType
    <XmlIgnore>
    Private _description As Collections.ObjectModel.Collection(Of DescriptionType)
    <XmlIgnore>
    Private _emissionCalculationMethod As Collections.ObjectModel.Collection(Of EmissionCalculationMethodType)

    ''' <summary>
    ''' Marks the code as mandatory for DataAnnotations validation only, where a Validator call
    ''' reports a Nothing value. AllowEmptyStrings has no effect on this non-string type.
    ''' XmlSerializer does not check the attribute, so a Nothing code is simply left out of the XML.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement("EnvironmentalEmissionTypeCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property EnvironmentalEmissionTypeCode() As EnvironmentalEmissionTypeCodeType
        Get
            Return Me._EnvironmentalEmissionTypeCode
        End Get
        Set(ByVal value As EnvironmentalEmissionTypeCodeType)
            Me._EnvironmentalEmissionTypeCode = value
        End Set
    End Property

    ''' <summary>
    ''' The same rule applies as for the type code: the value is required for validation, but the
    ''' serializer silently omits it when Nothing.
    ''' </summary>
    <Required(AllowEmptyStrings:=True)>
    <XmlElement("ValueMeasure", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property ValueMeasure() As ValueMeasureType
        Get
            Return Me._ValueMeasure
        End Get
        Set(ByVal value As ValueMeasureType)
            Me._ValueMeasure = value
        End Set
    End Property

    <XmlElement("Description", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property Description() As Collections.ObjectModel.Collection(Of DescriptionType)
        Get
            Return Me._description
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of DescriptionType))
            Me._description = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property DescriptionSpecified() As Boolean
        Get
            Return Description.Count <> 0
        End Get
    End Property

    ''' <summary>
    ''' Both lists must exist before use, because the private setters leave the serializer no option
    ''' except adding to them.
    ''' </summary>
    Public Sub New()
        Me._description = New Collections.ObjectModel.Collection(Of DescriptionType)()
        Me._emissionCalculationMethod = New Collections.ObjectModel.Collection(Of EmissionCalculationMethodType)()
    End Sub

    ''' <summary>
    ''' This child aggregate gives no namespace, so it takes the class's aggregate namespace. Each
    ''' item becomes one EmissionCalculationMethod element that contains the members of
    ''' EmissionCalculationMethodType.
    ''' </summary>
    <XmlElement("EmissionCalculationMethod")>
    Public Property EmissionCalculationMethod() As Collections.ObjectModel.Collection(Of EmissionCalculationMethodType)
        Get
            Return Me._emissionCalculationMethod
        End Get
        Private Set(ByVal value As Collections.ObjectModel.Collection(Of EmissionCalculationMethodType))
            Me._emissionCalculationMethod = value
        End Set
    End Property

    <XmlIgnore>
    Public ReadOnly Property EmissionCalculationMethodSpecified() As Boolean
        Get
            ' Example: adding two methods gives Count 2 and True, so two elements are written
            ' after the descriptions. Zero items gives False, and nothing is written.
            Return Me.EmissionCalculationMethod.Count <> 0
        End Get
    End Property
End Class

''' <summary>
''' A calculation method that can also be serialized on its own. All four of its children are
''' optional single elements and are omitted while Nothing.
''' </summary>
<GeneratedCodeAttribute("XmlSchemaClassGenerator", "2.1.1144.0")>
<Serializable>
<DebuggerStepThroughAttribute>
<DesignerCategoryAttribute("code")>
<XmlTypeAttribute(TypeName:="EmissionCalculationMethodType", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
<XmlRootAttribute(ElementName:="EmissionCalculationMethod", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")>
Public Class EmissionCalculationMethodType
    Private _CalculationMethodCode As CalculationMethodCodeType
    Private _FullnessIndicationCode As FullnessIndicationCodeType
    ''' <summary>
    ''' The from and to locations are separate LocationType values with no link between them, so
    ''' setting one leaves the other unchanged.
    ''' </summary>
    Private _MeasurementFromLocation As LocationType
    Private _MeasurementToLocation As LocationType

    <XmlElement("CalculationMethodCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property CalculationMethodCode() As CalculationMethodCodeType
        Get
            Return Me._CalculationMethodCode
        End Get
        Set(ByVal value As CalculationMethodCodeType)
            Me._CalculationMethodCode = value
        End Set
    End Property

    <XmlElement("FullnessIndicationCode", [Namespace]:="urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")>
    Public Property FullnessIndicationCode() As FullnessIndicationCodeType
        Get
            Return Me._FullnessIndicationCode
        End Get
        Set(ByVal value As FullnessIndicationCodeType)
            Me._FullnessIndicationCode = value
        End Set
    End Property

    <XmlElement("MeasurementFromLocation")>
    Public Property MeasurementFromLocation() As LocationType
        Get
            Return Me._MeasurementFromLocation
        End Get
        Set(ByVal value As LocationType)
            Me._MeasurementFromLocation = value
        End Set
    End Property

    <XmlElement("MeasurementToLocation")>
    Public Property MeasurementToLocation() As LocationType
        Get
            Return Me._MeasurementToLocation
        End Get
        Set(ByVal value As LocationType)
            Me._MeasurementToLocation = value
        End Set
    End Property
End Class
