' Holds one translated text read from JSON: a key plus German, English and French values, each
' mapped from its upper-case JSON name.
Imports Newtonsoft.Json

Namespace Models.WebApi.Poltererfassung
    Public Class LabelItem

#Region "Properties"

        ''' <summary>
        ''' Each value starts as an empty string, so a field absent from the JSON stays empty.
        ''' </summary>
        <JsonProperty("STRINGS_NAME")>
        Public Property Key As String = String.Empty

        <JsonProperty("VALUE_DE")>
        Public Property Value_DE As String = String.Empty

        <JsonProperty("VALUE_EN")>
        Public Property Value_EN As String = String.Empty

        <JsonProperty("VALUE_FR")>
        Public Property Value_FR As String = String.Empty

#End Region

    End Class
End Namespace
