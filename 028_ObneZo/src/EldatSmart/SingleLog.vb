' Maps a single-log record to and from JSON through Newtonsoft attributes that bind each property
' to a snake_case key. It reuses MeasuringData, InvoiceHeader and OtherFile, which the other
' record types also use.
Imports Newtonsoft.Json

Namespace EldatSmart
    ''' <summary>Container to hold everything together</summary>
    Public Class SingleLog

        ''' <summary>
        ''' With NullValueHandling.Ignore, a Nothing value is left out of the written JSON.
        ''' Properties without it, such as MeasuringData, are written as null.
        ''' </summary>
        <JsonProperty(PropertyName:="invoice_header", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property InvoiceHeader As List(Of InvoiceHeader)

        <JsonProperty(PropertyName:="measuring_data")>
        Public Property MeasuringData As MeasuringData

        <JsonProperty(PropertyName:="measuring_technique", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property MeasuringTechnique As String

        <JsonProperty(PropertyName:="other_file", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property OtherFile As List(Of OtherFile)

        <JsonProperty(PropertyName:="single_log_data")>
        Public Property SingleLogData As List(Of SingleLogData)
    End Class
End Namespace
