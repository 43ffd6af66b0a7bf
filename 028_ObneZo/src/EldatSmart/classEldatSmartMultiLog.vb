' Describes the JSON of a multi-log record. MultiLog holds a list of AggregationContent, and each
' AggregationContent groups a list of AggregationData with optional file and wood-id lists. The
' record shares InvoiceHeader and MeasuringData with the other record types, so the header and
' measuring block serialize the same way in every format.
Imports Newtonsoft.Json

Namespace EldatSmart
    ''' <summary>Container to hold everything together</summary>
    Public Class MultiLog

        ''' <summary>
        ''' AggregationContent has no Ignore option, so an unset list is written as null rather than
        ''' omitted, unlike InvoiceHeader below.
        ''' </summary>
        <JsonProperty(PropertyName:="aggregation_content")>
        Public Property AggregationContent As List(Of AggregationContent)

        <JsonProperty(PropertyName:="invoice_header", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property InvoiceHeader As List(Of InvoiceHeader)

        <JsonProperty(PropertyName:="measuring_data")>
        Public Property MeasuringData As MeasuringData

        <JsonProperty(PropertyName:="measuring_technique", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeasuringTechnique As String
    End Class

    Public Class AggregationContent

        <JsonProperty(PropertyName:="aggregation_data")>
        Public Property AggregationData As List(Of AggregationData)

        <JsonProperty(PropertyName:="other_file", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OtherFile As List(Of OtherFile)

        <JsonProperty(PropertyName:="wood_id", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property WoodId As List(Of WoodId)

    End Class

    ''' <summary>
    ''' The four mean measurements are Double?, so a value the input leaves out stays Nothing and is
    ''' dropped on output instead of appearing as 0. AggregationType and WoodDefinition have no
    ''' Ignore option and are always written, as null when unset.
    ''' </summary>
    Public Class AggregationData

        <JsonProperty(PropertyName:="aggregation_level", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property AggregationLevel As String

        <JsonProperty(PropertyName:="aggregation_type")>
        Public Property AggregationType As String

        <JsonProperty(PropertyName:="attribute", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Attribute As String

        <JsonProperty(PropertyName:="mean_bottom_diameter", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeanBottomDiameter As Double?

        <JsonProperty(PropertyName:="mean_centre_diameter", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeanCentreDiameter As Double?

        <JsonProperty(PropertyName:="mean_length", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeanLength As Double?

        <JsonProperty(PropertyName:="mean_top_diameter", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeanTopDiameter As Double?

        <JsonProperty(PropertyName:="thickness_class", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property ThicknessClass As String

        <JsonProperty(PropertyName:="wood_definition")>
        Public Property WoodDefinition As WoodDefinition

    End Class
End Namespace
