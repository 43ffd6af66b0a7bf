' Carries the measurements and labels of one log as a flat JSON object. Optional values use
' Double? or reference types marked NullValueHandling.Ignore, so an unset value leaves its key out
' of the output. The five fields without Ignore are always written.
Imports Newtonsoft.Json

Namespace EldatSmart


Public Class SingleLogData

    <JsonProperty(PropertyName:="attribute", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Attribute As String

    <JsonProperty(PropertyName:="bottom_diameter", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property BottomDiameter As Double?

    <JsonProperty(PropertyName:="crook", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Crook As Double?

    <JsonProperty(PropertyName:="diameter", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Diameter As Diameter

    ''' <summary>
    ''' Plain Double: a missing key deserializes to 0, and serializing always emits a number, so an
    ''' unset value appears as 0 rather than being omitted.
    ''' </summary>
    <JsonProperty(PropertyName:="forest_mean_diameter")>
    Public Property ForestMeanDiameter As Double

    <JsonProperty(PropertyName:="grade_diameter_one")>
    Public Property GradeDiameterOne As Double

    <JsonProperty(PropertyName:="grade_diameter_two", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property GradeDiameterTwo As Double?

    ''' <summary>
    ''' Nullable Double keeps "not measured" (Nothing, key omitted) apart from a real 0.
    ''' </summary>
    <JsonProperty(PropertyName:="grade_length", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property GradeLength As Double?

    <JsonProperty(PropertyName:="ovality", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Ovality As Double?

    <JsonProperty(PropertyName:="part_no", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property PartNo As Double?

    <JsonProperty(PropertyName:="real_length", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property RealLength As Double?

    <JsonProperty(PropertyName:="shrinking", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Shrinking As Double?

    <JsonProperty(PropertyName:="single_log_text", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property SingleLogText As String

    ''' <summary>
    ''' Without Ignore, a Nothing class string is written as "single_log_thickness_class": null.
    ''' </summary>
    <JsonProperty(PropertyName:="single_log_thickness_class")>
    Public Property SingleLogThicknessClass As String

    <JsonProperty(PropertyName:="top_diameter")>
    Public Property TopDiameter As Double

    ''' <summary>
    ''' Also lacks Ignore, so an unset definition appears as null in the output.
    ''' </summary>
    <JsonProperty(PropertyName:="wood_definition")>
    Public Property WoodDefinition As WoodDefinition

    ''' <summary>
    ''' When the key is absent this list stays Nothing, not empty, so check it before iterating.
    ''' </summary>
    <JsonProperty(PropertyName:="wood_id", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property WoodId As List(Of WoodId)

End Class


End Namespace
