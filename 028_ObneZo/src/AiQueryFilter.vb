''' <summary>
''' Turns the JSON filters array into filter objects, checking each entry in order and throwing
''' ArgumentException on the first bad one. A missing or non-array token gives an empty list, not an
''' error. Each entry must be an object, and its op must match one of AllowedOps case-sensitively,
''' so a missing op (read as empty) fails. A missing columnId becomes 0, a JSON null value or value2
''' leaves the property Nothing, and values is read only when it is an array. The limit of 10 is
''' checked after all entries are parsed, so an eleventh valid entry still fails the whole list.
''' </summary>
Friend Class AiQueryFilter

    Public Shared ReadOnly AllowedOps() As String = {"eq", "ne", "gt", "gte", "lt", "lte", "contains", "startsWith", "between", "in", "isNull", "isNotNull"}

    Public Property ColumnId As Integer
    Public Property Op As String
    Public Property Value As String
    Public Property Value2 As String
    Public Property Values As List(Of String)

    Public Shared Function ParseList(pFiltersToken As Newtonsoft.Json.Linq.JToken) As List(Of AiQueryFilter)
        Dim mList As New List(Of AiQueryFilter)()
        If pFiltersToken Is Nothing OrElse pFiltersToken.Type <> Newtonsoft.Json.Linq.JTokenType.Array Then
            Return mList
        End If

        For Each mItem In CType(pFiltersToken, Newtonsoft.Json.Linq.JArray)
            Dim mObj = TryCast(mItem, Newtonsoft.Json.Linq.JObject)
            If mObj Is Nothing Then
                Throw New ArgumentException("filters: jeder Eintrag muss ein Objekt sein")
            End If

            Dim mF As New AiQueryFilter()
            mF.ColumnId = CInt(If(mObj("columnId"), CType(0, Newtonsoft.Json.Linq.JToken)))
            mF.Op = If(mObj("op")?.ToString(), "")
            If Not AllowedOps.Contains(mF.Op) Then
                Throw New ArgumentException($"filters: unbekannter Operator '{mF.Op}'. Erlaubt: {String.Join(", ", AllowedOps)}")
            End If
            If mObj("value") IsNot Nothing AndAlso mObj("value").Type <> Newtonsoft.Json.Linq.JTokenType.Null Then
                mF.Value = mObj("value").ToString()
            End If
            If mObj("value2") IsNot Nothing AndAlso mObj("value2").Type <> Newtonsoft.Json.Linq.JTokenType.Null Then
                mF.Value2 = mObj("value2").ToString()
            End If
            Dim mArr = TryCast(mObj("values"), Newtonsoft.Json.Linq.JArray)
            If mArr IsNot Nothing Then
                mF.Values = mArr.Select(Function(v) v.ToString()).ToList()
            End If
            mList.Add(mF)
        Next

        If mList.Count > 10 Then
            Throw New ArgumentException("filters: maximal 10 Filter erlaubt")
        End If
        Return mList
    End Function

End Class
