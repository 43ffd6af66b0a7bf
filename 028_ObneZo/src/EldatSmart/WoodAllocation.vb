' Defines the JSON shape of a wood allocation. It holds an address made of a supplier plus other
' addresses, optional delivery information, a document type, a status and a list of wood data.
' Keys without NullValueHandling.Ignore, such as address, doc_type and wood_data, are written as
' null when unset.
Imports Newtonsoft.Json

Namespace EldatSmart

Public Class WoodAllocation
    <JsonProperty(PropertyName:="address")>
    Public Property Address As Address

    <JsonProperty(PropertyName:="delivery_inf", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DeliveryInf As DeliveryInf

    <JsonProperty(PropertyName:="doc_type")>
    Public Property DocType As String

    <JsonProperty(PropertyName:="status", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Status As Status

    <JsonProperty(PropertyName:="wood_data")>
    Public Property WoodData As List(Of WoodData)

End Class


Public Class Address
    ''' <summary>
    ''' Reuses OtherAddress, so each entry carries an other_business and other_contact pair; the
    ''' list may be Nothing.
    ''' </summary>
    <JsonProperty(PropertyName:="other_address", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property OtherAddress As List(Of OtherAddress)

    <JsonProperty(PropertyName:="supplier")>
    Public Property Supplier As Supplier

End Class


Public Class DeliveryInf
    <JsonProperty(PropertyName:="del_inf_text", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DelInfText As String

    <JsonProperty(PropertyName:="delivery_term", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property DeliveryTerm As String

    <JsonProperty(PropertyName:="other_file", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property OtherFile As List(Of OtherFile)

    ''' <summary>
    ''' The date is kept as a string, not parsed.
    ''' </summary>
    <JsonProperty(PropertyName:="trans_clearance_date", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransClearanceDate As String

    ''' <summary>
    ''' Nullable Double: absent days stay Nothing rather than 0, and a fractional value such as 1.5
    ''' loads unchanged.
    ''' </summary>
    <JsonProperty(PropertyName:="trans_period_days", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property TransPeriodDays As Double?

End Class
End Namespace
