' Holds business data, a role string and an optional tax block for JSON; only tax is dropped when
' Nothing, the other two are written as null.
Imports Newtonsoft.Json

Namespace EldatSmart


Public Class OtherBusiness

    <JsonProperty(PropertyName:="business_data")>
    Public Property BusinessData As BusinessData

    <JsonProperty(PropertyName:="role_business")>
    Public Property RoleBusiness As String

    <JsonProperty(PropertyName:="tax", NullValueHandling:=NullValueHandling.Ignore)>
    Public Property Tax As Tax

End Class
End Namespace
