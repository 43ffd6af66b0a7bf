' A Json.NET converter that writes a MemoryStream as its byte contents and reads those bytes back
' into a new stream.
Imports Newtonsoft.Json
Public Class MemoryStreamJsonConverter
    Inherits JsonConverter

    Public Overrides Function CanConvert(pObjectType As Type) As Boolean
        ' IsAssignableFrom also accepts types derived from MemoryStream.
        Return GetType(IO.MemoryStream).IsAssignableFrom(pObjectType)
    End Function

    Public Overrides Function ReadJson(pJreader As JsonReader, pObjectType As Type, pExistingValue As Object, pJserializer As JsonSerializer) As Object
        Dim byteAr As Byte() = pJserializer.Deserialize(Of Byte())(pJreader)

        ' A JSON null gives an empty stream, not Nothing.
        If byteAr Is Nothing Then
            Return New IO.MemoryStream
        Else
            Return New IO.MemoryStream(byteAr)
        End If

    End Function

    Public Overrides Sub WriteJson(pJwriter As JsonWriter, pObject As Object, pJserializer As JsonSerializer)
        ' ToArray copies the whole buffer whatever the stream's current Position.
        Dim byteAr As Byte() = CType(pObject, IO.MemoryStream).ToArray
        pJserializer.Serialize(pJwriter, byteAr)
    End Sub

End Class
