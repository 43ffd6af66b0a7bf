' Pairs one business with its contact list under snake_case JSON keys.
Imports Newtonsoft.Json

Namespace EldatSmart


Public Class OtherAddress

    ''' <summary>
    ''' Without NullValueHandling.Ignore, a Nothing business is written as null instead of being
    ''' left out.
    ''' </summary>
    <JsonProperty(PropertyName:="other_business")>
    Public Property OtherBusiness As OtherBusiness

    <JsonProperty(PropertyName:="other_contact", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property OtherContact As List(Of OtherContact)

End Class
End Namespace
