' Maps a business block and a contact list to JSON keys, dropping either from output when it is
' Nothing.
Imports Newtonsoft.Json

Namespace EldatSmart


Public Class Measurer

    <JsonProperty(PropertyName:="business", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Business As Business

    <JsonProperty(PropertyName:="contact", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Contact As List(Of Contact)

End Class


End Namespace
