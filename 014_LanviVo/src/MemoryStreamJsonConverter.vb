' Json.NET converter that writes a MemoryStream as a byte array and rebuilds a stream from that
' array on read.
Imports System
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Converters

Public Class MemoryStreamJsonConverter : Inherits JsonConverter

    Public Overrides Function CanConvert(ByVal pObjectType As Type) As Boolean
        Return GetType(MemoryStream).IsAssignableFrom(pObjectType)
    End Function

    Public Overrides Function ReadJson(ByVal pReader As JsonReader, ByVal pObjectType As Type, ByVal pExistingValueObj As Object,
                                       ByVal pSerializer As JsonSerializer) As Object

        ' A JSON null deserializes to Nothing and becomes an empty stream, so reading never hands
        ' back Nothing.
        Dim lbyteArray As Byte() = pSerializer.Deserialize(Of Byte())(pReader)
        If lbyteArray Is Nothing Then
            Return New MemoryStream()
        Else
            Return New MemoryStream(lbyteArray)
        End If
    End Function

    Public Overrides Sub WriteJson(ByVal pWriter As JsonWriter, ByVal pValueObj As Object, ByVal serializer As JsonSerializer)

        ' ToArray copies the whole contents regardless of Position, so the stream's read position
        ' does not affect what is written.
        Dim lbyteArray As Byte() = (CType(pValueObj, MemoryStream)).ToArray()

        serializer.Serialize(pWriter, lbyteArray)

    End Sub
End Class
