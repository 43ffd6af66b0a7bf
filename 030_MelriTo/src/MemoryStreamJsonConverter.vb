' Json.NET converter that stores any MemoryStream as its byte content and, on read, builds a new
' stream from those bytes.
Imports Newtonsoft

Public Class MemoryStreamJsonConverter

  Inherits Json.JsonConverter

  Public Overrides Function CanConvert(pObjectType As Type) As Boolean
    Return GetType(System.IO.MemoryStream).IsAssignableFrom(pObjectType)
  End Function

  Public Overrides Function ReadJson(pJReader As Newtonsoft.Json.JsonReader, pObjectType As Type, pExistingValue As Object, pJserializer As Newtonsoft.Json.JsonSerializer) As Object
    Dim bytes = pJserializer.Deserialize(Of Byte())(pJReader)
    ' A JSON null yields an empty stream instead of Nothing.
    If bytes Is Nothing Then Return New IO.MemoryStream()

    Return New IO.MemoryStream(bytes)
  End Function

  Public Overrides Sub WriteJson(pJWriter As Newtonsoft.Json.JsonWriter, pObject As Object, pJSerializer As Newtonsoft.Json.JsonSerializer)
    Dim value = CType(pObject, System.IO.MemoryStream)
    ' ToArray copies the whole content regardless of Position, so a stream already read to its end
    ' is still saved in full.
    Dim bytes = value.ToArray()
    pJSerializer.Serialize(pJWriter, CObj(bytes))
  End Sub
End Class
