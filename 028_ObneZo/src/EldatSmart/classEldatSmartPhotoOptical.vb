' Describes the JSON of a photo-optical record. PhotoOptical carries device and text fields plus a
' list of PilePic. Each PilePic ties a Coordinate, one PilePicData and one SquareMeasure to
' optional file and wood-id lists. PilePicData has the same aggregation fields as AggregationData
' in the multi-log record, but it replaces the three diameters with one mean diameter and adds a
' length class and a list of quality attributes.
Imports Newtonsoft.Json

Namespace EldatSmart
    ''' <summary>Container to hold everything together</summary>
    Public Class PhotoOptical

        <JsonProperty(PropertyName:="photo_measuring_technique", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property PhotoMeasuringTechnique As String

        <JsonProperty(PropertyName:="photo_device_id", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property PhotoDeviceId As String

        <JsonProperty(PropertyName:="photo_text", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property PhotoText As String

        <JsonProperty(PropertyName:="invoice_header", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property InvoiceHeader As List(Of InvoiceHeader)

        <JsonProperty(PropertyName:="measuring_data")>
        Public Property MeasuringData As MeasuringData

        ''' <summary>
        ''' PilePic has no Ignore option, so a record without pictures serializes pile_pic as null.
        ''' </summary>
        <JsonProperty(PropertyName:="pile_pic")>
        Public Property PilePic As List(Of PilePic)

    End Class

    Public Class PilePic

        <JsonProperty(PropertyName:="coordinate")>
        Public Property Coordinate As Coordinate

        <JsonProperty(PropertyName:="other_file", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OtherFile As List(Of OtherFile)

        <JsonProperty(PropertyName:="pile_pic_data")>
        Public Property PilePicData As PilePicData

        <JsonProperty(PropertyName:="square_measure")>
        Public Property SquareMeasure As SquareMeasure

        <JsonProperty(PropertyName:="wood_id", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property WoodId As List(Of WoodId)
    End Class

    Public Class PilePicData

        <JsonProperty(PropertyName:="aggregation_level", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property AggregationLevel As String

        <JsonProperty(PropertyName:="aggregation_type")>
        Public Property AggregationType As String

        <JsonProperty(PropertyName:="attribute", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Attribute As String

        <JsonProperty(PropertyName:="length_class", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property LengthClass As String

        <JsonProperty(PropertyName:="mean_diameter", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeanDiameter As Double?

        <JsonProperty(PropertyName:="mean_length", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeanLength As Double?

        ''' <summary>
        ''' QualityAttribute is a list of strings, so several attributes can apply to one entry.
        ''' Ignore drops the key only when the list is Nothing; an empty list is still written as
        ''' [].
        ''' </summary>
        <JsonProperty(PropertyName:="quality_attribute", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property QualityAttribute As List(Of String)

        <JsonProperty(PropertyName:="thickness_class", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property ThicknessClass As String

        <JsonProperty(PropertyName:="wood_definition")>
        Public Property WoodDefinition As WoodDefinition

    End Class

    ''' <summary>
    ''' ConversionFactor and PileFront are plain Double, so they keep 0 when their keys are missing
    ''' from the input and are always written, which means a real 0 cannot be told apart from an
    ''' absent value. PileBack is nullable and is omitted when Nothing.
    ''' </summary>
    Public Class SquareMeasure

        <JsonProperty(PropertyName:="conversion_factor")>
        Public Property ConversionFactor As Double

        <JsonProperty(PropertyName:="pile_back", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property PileBack As Double?

        <JsonProperty(PropertyName:="pile_front")>
        Public Property PileFront As Double

    End Class
End Namespace
