' Defines the JSON shape of a gravimetric record. Gravimetric holds text fields, invoice headers,
' one MeasuringData and one PileWeight, and the two helper classes declared here are nested by
' value inside it. MeasuringData is also referenced from the single-log, multi-log and
' photo-optical records, so changing its keys changes all of them.
Imports Newtonsoft.Json

Namespace EldatSmart
    ''' <summary>Container to hold everything together</summary>
    Public Class Gravimetric

        <JsonProperty(PropertyName:="gravimetric_text", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property GravimetricText As String
        <JsonProperty(PropertyName:="sample_scale_cal_to", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property SampleScaleCalTo As String
        <JsonProperty(PropertyName:="vessel_scale_cal_to", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property VesselScaleCalTo As String
        <JsonProperty(PropertyName:="invoice_header", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property InvoiceHeader As List(Of InvoiceHeader)
        <JsonProperty(PropertyName:="measuring_data")>
        Public Property MeasuringData As MeasuringData
        <JsonProperty(PropertyName:="gravi_measuring_technique", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property GraviMeasuringTechnique As String
        <JsonProperty(PropertyName:="pile_weight")>
        Public Property PileWeight As PileWeight

    End Class
    ''' <summary>
    ''' MeasurementItem is Double?, so a missing or null key stays Nothing rather than 0, and Ignore
    ''' then keeps it out of the output. The two string fields are always written, as null when
    ''' unset.
    ''' </summary>
    Public Class MeasuringData
        <JsonProperty(PropertyName:="measurement_item", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeasurementItem As Double?

        <JsonProperty(PropertyName:="measurement_no")>
        Public Property MeasurementNo As String

        <JsonProperty(PropertyName:="measuring_time")>
        Public Property MeasuringTime As String

    End Class
    ''' <summary>
    ''' DryContent follows the same nullable pattern. WoodDefinition has no Ignore setting and is
    ''' emitted as null when unset.
    ''' </summary>
    Public Class PileWeight
        <JsonProperty(PropertyName:="dry_content", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property DryContent As Double?

        <JsonProperty(PropertyName:="wood_definition")>
        Public Property WoodDefinition As WoodDefinition

        <JsonProperty(PropertyName:="wood_id", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property WoodId As List(Of WoodId)

    End Class
End Namespace
