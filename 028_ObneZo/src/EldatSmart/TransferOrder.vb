' Defines the JSON shape of a transfer order. The order nests barcode, pile, status, address and
' transfer-information blocks, and the transfer block in turn holds delivery-number ranges, files,
' a price and a validity period. Newtonsoft.Json maps each property to its snake_case key.
' Properties marked NullValueHandling.Ignore are dropped from output when Nothing and skipped when
' the input holds null. The rest, such as PileData, TransferAddress and TransferInf, are written
' as null when unset.
Imports Newtonsoft.Json

Namespace EldatSmart

Public Class TransferOrder

    <JsonProperty(PropertyName:="barcode_inf", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property BarcodeInf As BarcodeInf

    ''' <summary>
    ''' A missing pile_data key leaves this Nothing rather than an empty list.
    ''' </summary>
    <JsonProperty(PropertyName:="pile_data")>
    Public Property PileData As List(Of PileData)

    <JsonProperty(PropertyName:="status", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Status As Status

    <JsonProperty(PropertyName:="transfer_address")>
    Public Property TransferAddress As TransferAddress

    <JsonProperty(PropertyName:="transfer_inf")>
    Public Property TransferInf As TransferInf

End Class


''' <summary>
''' Every member carries Ignore, so a BarcodeInf with nothing set serializes as {}.
''' </summary>
Public Class BarcodeInf

    ''' <summary>
    ''' Nullable, so an absent length stays Nothing instead of reading as 0.
    ''' </summary>
    <JsonProperty(PropertyName:="barcode_length", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property BarcodeLength As Double?

    <JsonProperty(PropertyName:="barcode_subtype", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property BarcodeSubtype As String

    <JsonProperty(PropertyName:="barcode_type", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property BarcodeType As String

    <JsonProperty(PropertyName:="character_set", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property CharacterSet As String

    <JsonProperty(PropertyName:="codification", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Codification As String

    <JsonProperty(PropertyName:="content", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Content As String

End Class


''' <summary>
''' All members ignore nulls, so only the values that are set appear in the output.
''' </summary>
Public Class TransferInf

    <JsonProperty(PropertyName:="delivery_no_range", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DeliveryNoRange As List(Of DeliveryNoRange)

    <JsonProperty(PropertyName:="distance", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Distance As Double?

    <JsonProperty(PropertyName:="other_file", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property OtherFile As List(Of OtherFile)

    ''' <summary>
    ''' Dates travel as plain strings; no parsing or format check happens here.
    ''' </summary>
    <JsonProperty(PropertyName:="trans_period_date", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransPeriodDate As String

    <JsonProperty(PropertyName:="trans_price", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransPrice As TransPrice

    <JsonProperty(PropertyName:="trans_text", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransText As String

    <JsonProperty(PropertyName:="trans_zone", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransZone As String

    <JsonProperty(PropertyName:="validity_period", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property ValidityPeriod As ValidityPeriod

End Class


''' <summary>
''' Lacking Ignore, a Nothing value is written as "delivery_no": null.
''' </summary>
Public Class DeliveryNoRange
    <JsonProperty(PropertyName:="delivery_no")>
    Public Property DeliveryNo As String
End Class


''' <summary>
''' Value, currency and unit are separate fields; nothing here checks that they agree or converts
''' between units.
''' </summary>
Public Class TransPrice

    <JsonProperty(PropertyName:="det_base", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DetBase As String

    <JsonProperty(PropertyName:="trans_price_currency", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransPriceCurrency As String

    <JsonProperty(PropertyName:="trans_price_unit", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransPriceUnit As String

    ''' <summary>
    ''' Nullable, so a missing price stays Nothing instead of reading as 0.
    ''' </summary>
    <JsonProperty(PropertyName:="trans_price_value", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransPriceValue As Double?

End Class


''' <summary>
''' From and Until stay raw strings, so the range is neither parsed nor checked for order.
''' </summary>
Public Class ValidityPeriod

    <JsonProperty(PropertyName:="from", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property From As String

    <JsonProperty(PropertyName:="until", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Until As String

End Class
End Namespace
