' Configuration tree whose root holds Fields and Tables, each created at construction so a new
' instance never starts with them as Nothing. FieldConfiguration holds a list of FieldItem
' entries, each with a name, caption, data type, and required and visible flags.
Imports CalneRio.Models.WebApi.Uni
Imports System.Text.Json.Serialization


Namespace Models.WebApi.Poltererfassung
Public Class AppConfiguration
    Public Property Fields As FieldConfiguration = New FieldConfiguration()
    Public Property Tables As TablesConfiguration = New TablesConfiguration()
End Class
Public Class FieldConfiguration
    ''' <summary>
    ''' Newtonsoft.Json reads and writes this list under the JSON key PolterFields.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("PolterFields")>
    Public Property PolterTableFields As List(Of FieldItem) = New List(Of FieldItem)()
End Class
Public Class FieldItem
    Public Property Name As String = String.Empty
    Public Property Caption As String = String.Empty
    Public Property DataType As String = String.Empty
    Public Property IsRequired As Boolean
    Public Property IsVisible As Boolean

    ''' <summary>
    ''' JsonIgnore resolves through the imported System.Text.Json.Serialization namespace, so
    ''' System.Text.Json skips CodName.
    ''' </summary>
    <JsonIgnore>
    Public Property CodName As String = String.Empty
End Class

End Namespace
