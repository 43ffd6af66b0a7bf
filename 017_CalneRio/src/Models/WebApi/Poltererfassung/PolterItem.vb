' One record, plus its photos, exchanged as JSON through Newtonsoft.Json, with every property
' bound to an upper-case key by its JsonProperty attribute. The nullable numeric and date-free
' fields let a missing or null JSON value stay Nothing, so callers can tell "not sent" from zero.
' Firma and Einheit start as empty strings, while the other text fields start as Nothing. Photos
' carries nested PhotoItem objects.
Namespace Models.WebApi.Poltererfassung

  Public Class PolterItem
    ''' <summary>
    ''' The attribute string, not the VB name, is the wire key, so renaming a property is harmless
    ''' but editing this text breaks matching with the other side.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("ID")>
    Public Property Id As Integer?
    ''' <summary>
    ''' An absent key leaves the empty default. An explicit JSON null still assigns Nothing, because
    ''' Newtonsoft includes nulls by default.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("FIRMA")>
    Public Property Firma As String = String.Empty
    <Newtonsoft.Json.JsonProperty("LISTENNAME")>
    Public Property Listenname As String
    <Newtonsoft.Json.JsonProperty("AUFTRAG")>
    Public Property Auftrag As String
    <Newtonsoft.Json.JsonProperty("POLTERNR")>
    Public Property PolterNr As String
    <Newtonsoft.Json.JsonProperty("LOS")>
    Public Property Los As String
    <Newtonsoft.Json.JsonProperty("HOLZART")>
    Public Property Holzart As String
    <Newtonsoft.Json.JsonProperty("HOLZSORTE")>
    Public Property Holzsorte As String
    <Newtonsoft.Json.JsonProperty("GKL")>
    Public Property GKL As String
    <Newtonsoft.Json.JsonProperty("STKL")>
    Public Property STKL As String
    ''' <summary>
    ''' Kubatur is not nullable, so a missing key leaves 0. A JSON null here makes Newtonsoft throw
    ''' instead of assigning.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("KUBATUR")>
    Public Property Kubatur As Double
    <Newtonsoft.Json.JsonProperty("EINHEIT")>
    Public Property Einheit As String = String.Empty
    ''' <summary>
    ''' Nullable, so "STUCK": 0 and a missing count stay distinguishable.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("STUCK")>
    Public Property Stuck As Integer?
    <Newtonsoft.Json.JsonProperty("LANGE")>
    Public Property Lange As Double?
    <Newtonsoft.Json.JsonProperty("KAFER_C_QUALITAT")>
    Public Property KaferCQualitat As Double?
    <Newtonsoft.Json.JsonProperty("KAFER_D_QUALITAT")>
    Public Property KaferDQualitat As Double?
    <Newtonsoft.Json.JsonProperty("LAND")>
    Public Property Land As String
    <Newtonsoft.Json.JsonProperty("BUNDESLAND")>
    Public Property Bundesland As String
    <Newtonsoft.Json.JsonProperty("PLZ")>
    Public Property PLZ As String
    <Newtonsoft.Json.JsonProperty("ORT")>
    Public Property Ort As String
    ''' <summary>
    ''' Each coordinate is nullable on its own, so a record may carry only one of the pair.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("KOORDINATE_X")>
    Public Property KoordinateX As Double?
    <Newtonsoft.Json.JsonProperty("KOORDINATE_Y")>
    Public Property KoordinateY As Double?
    <Newtonsoft.Json.JsonProperty("QUASATOR")>
    Public Property Quasator As String
    <Newtonsoft.Json.JsonProperty("LAGERPLATZ")>
    Public Property Lagerplatz As String
    <Newtonsoft.Json.JsonProperty("NUTZUNGSART")>
    Public Property Nutzungsart As String
    <Newtonsoft.Json.JsonProperty("KALAMITAET")>
    Public Property Kalamitaet As String
    <Newtonsoft.Json.JsonProperty("ADR_WALD")>
    Public Property AdrWald As String
    <Newtonsoft.Json.JsonProperty("ADR_EINSCH")>
    Public Property AdrEinsch As String
    <Newtonsoft.Json.JsonProperty("ADR_RUCK")>
    Public Property AdrRuck As String
    <Newtonsoft.Json.JsonProperty("ADR_VORTRANS")>
    Public Property AdrVortrans As String
    <Newtonsoft.Json.JsonProperty("ADR_TRANS")>
    Public Property AdrTrans As String
    <Newtonsoft.Json.JsonProperty("ADR_SA")>
    Public Property AdrSA As String
    <Newtonsoft.Json.JsonProperty("VERTR_WALD")>
    Public Property VertrWald As String
    <Newtonsoft.Json.JsonProperty("VERTR_EINSCH")>
    Public Property VertrEinsch As String
    <Newtonsoft.Json.JsonProperty("VERTR_RUCK")>
    Public Property VertrRuck As String
    <Newtonsoft.Json.JsonProperty("VERTR_VORTRANS")>
    Public Property VertrVortrans As String
    <Newtonsoft.Json.JsonProperty("VERTR_TRANS")>
    Public Property VertrTrans As String
    <Newtonsoft.Json.JsonProperty("VERTR_SA")>
    Public Property VertrSA As String
    <Newtonsoft.Json.JsonProperty("BEMERKUNG")>
    Public Property Bemerkung As String
    ''' <summary>
    ''' The value is held as plain text and is never parsed into a System.Guid.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("GUID")>
    Public Property Guid As String
    ''' <summary>
    ''' There is no initializer, so Photos is Nothing when FOTOS is absent, and callers must check
    ''' before iterating. PhotoItem has no JsonProperty attributes, so its keys match its property
    ''' names, which Newtonsoft compares case-insensitively.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("FOTOS")>
    Public Property Photos As List(Of PhotoItem)
  End Class

End Namespace
