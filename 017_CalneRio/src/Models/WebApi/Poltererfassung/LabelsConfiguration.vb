' Wraps the JSON "Labels" array; Json.NET fills the pre-created list, which stays empty if absent.
Imports System.Collections.Generic
Imports Newtonsoft.Json

Namespace Models.WebApi.Poltererfassung
    Public Class LabelsConfiguration

#Region "Properties"

        <JsonProperty("Labels")>
        Public Property Strings As New List(Of LabelItem)

#End Region

    End Class
End Namespace
