' Maps a JSON object of lookup tables, one array per upper-case key, onto lists of TableItem. Each
' list is created with the object, so a key missing from the JSON leaves an empty table. With
' default settings Json.NET adds the items it reads into these existing lists. The ADR_ and VERTR_
' keys form two matching sets with the same six suffixes.
Imports System.Collections.Generic
Imports Newtonsoft.Json

Namespace Models.WebApi.Poltererfassung
    Public Class TablesConfiguration

#Region "Properties"

        ''' <summary>
        ''' The attribute string, not the property name, sets the JSON key, so renaming the property
        ''' keeps the mapping.
        ''' </summary>
        <JsonProperty("FIRMA")>
        Public Property Firma As New List(Of TableItem)

        <JsonProperty("HOLZART")>
        Public Property Holzart As New List(Of TableItem)

        <JsonProperty("HOLZSORTE")>
        Public Property Holzsorte As New List(Of TableItem)

        <JsonProperty("GKL")>
        Public Property GKL As New List(Of TableItem)

        <JsonProperty("STKL")>
        Public Property STKL As New List(Of TableItem)

        <JsonProperty("EINHEIT")>
        Public Property Einheit As New List(Of TableItem)

        <JsonProperty("LAND")>
        Public Property Land As New List(Of TableItem)

        <JsonProperty("BUNDESLAND")>
        Public Property Bundesland As New List(Of TableItem)

        <JsonProperty("QUASATOR")>
        Public Property Quasator As New List(Of TableItem)

        <JsonProperty("NUTZUNGSART")>
        Public Property Nutzungsart As New List(Of TableItem)

        <JsonProperty("KALAMITAET")>
        Public Property Kalamitaet As New List(Of TableItem)

        ''' <summary>
        ''' First of six ADR_ tables; each has a VERTR_ table with the same suffix below.
        ''' </summary>
        <JsonProperty("ADR_WALD")>
        Public Property AdrWald As New List(Of TableItem)

        <JsonProperty("ADR_EINSCH")>
        Public Property AdrEinsch As New List(Of TableItem)

        <JsonProperty("ADR_RUCK")>
        Public Property AdrRuck As New List(Of TableItem)

        <JsonProperty("ADR_VORTRANS")>
        Public Property AdrVortrans As New List(Of TableItem)

        <JsonProperty("ADR_TRANS")>
        Public Property AdrTrans As New List(Of TableItem)

        <JsonProperty("ADR_SA")>
        Public Property AdrSA As New List(Of TableItem)

        ''' <summary>
        ''' VERTR_ tables follow the same suffix order as the ADR_ ones: WALD, EINSCH, RUCK,
        ''' VORTRANS, TRANS, SA.
        ''' </summary>
        <JsonProperty("VERTR_WALD")>
        Public Property VertrWald As New List(Of TableItem)

        <JsonProperty("VERTR_EINSCH")>
        Public Property VertrEinsch As New List(Of TableItem)

        <JsonProperty("VERTR_RUCK")>
        Public Property VertrRuck As New List(Of TableItem)

        <JsonProperty("VERTR_VORTRANS")>
        Public Property VertrVortrans As New List(Of TableItem)

        <JsonProperty("VERTR_TRANS")>
        Public Property VertrTrans As New List(Of TableItem)

        <JsonProperty("VERTR_SA")>
        Public Property VertrSA As New List(Of TableItem)

#End Region

    End Class
End Namespace
