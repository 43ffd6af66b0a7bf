' Extension methods read typed values out of DataRow cells and serialize a DataTable to JSON. Both
' ToFieldValue overloads, by column name and by index, follow the same path. A column check is
' optional. DBNull becomes an empty string for String and a default otherwise. A cell whose
' runtime type fits is cast directly; anything else goes through Convert, and a failed conversion
' becomes a default. GetTargetType unwraps Nullable so conversion targets the underlying type.
' ToJson and ToJsonAsync turn each row into a dictionary keyed by column name, with DBNull as JSON
' null, and serialize the list with System.Text.Json.
Imports System.Data
Imports System.IO
Imports System.Text
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Runtime.CompilerServices

Namespace CommExtensions
Public Module ExtensionsDataRow

    <Extension()>
    Public Function ToFieldValue(Of T)(
    row As DataRow,
    columnName As String,
    Optional checkColumn As Boolean = False) As T

        ' With checkColumn False a missing column is not caught here, so the row indexer below
        ' throws instead of returning a default.
        If checkColumn AndAlso Not row.Table.Columns.Contains(columnName) Then
            Return GetDefaultValue(Of T)()
        End If

        If Convert.IsDBNull(row(columnName)) Then
            If GetType(T) Is GetType(String) Then

                ' String callers get "" rather than Nothing for a DBNull cell.
                Return CType(Convert.ChangeType("", GetType(T)), T)

            End If
            ' For Integer this yields 0; for Integer? it yields Nothing.
            Return GetDefaultValue(Of T)()
        End If

        Dim value = row(columnName)

        Dim targetType = GetTargetType(Of T)()

        ' targetType is already unwrapped, so an Integer cell read as Integer? is assignable and
        ' unboxes directly.
        If targetType.IsAssignableFrom(value.GetType()) Then

            Return DirectCast(value, T)
        Else
            Try
                ' Decimal targets use Convert.ToDecimal, so a Double cell holding 1.5 comes back
                ' as 1.5D.
                If targetType Is GetType(Decimal) OrElse targetType Is GetType(Decimal?) Then

                    Return DirectCast(CObj(Convert.ToDecimal(value)), T)

                End If


                ' A String cell "42" read as Integer converts to 42; "abc" throws FormatException,
                ' which the Catch turns into the default 0.
                Return DirectCast(Convert.ChangeType(value, targetType), T)
            Catch
                Return GetDefaultValue(Of T)()
            End Try
        End If
    End Function

    <Extension()>
    Public Function ToFieldValue(Of T)(
    row As DataRow,
    columnIndex As Integer,
    Optional checkColumn As Boolean = False) As T

        ' An out-of-range index returns Nothing, which for value types is their default, e.g. 0
        ' for Integer.
        If checkColumn AndAlso (columnIndex < 0 OrElse columnIndex > row.Table.Columns.Count - 1) Then
            Return Nothing
        End If

        If Convert.IsDBNull(row(columnIndex)) Then
            If GetType(T) Is GetType(String) Then

                Return CType(Convert.ChangeType("", GetType(T)), T)

            End If
            Return Nothing
        End If

        Dim value = row(columnIndex)

        ' Here the test uses T itself, so an Integer cell read as Integer? falls through to
        ' Convert, which targets the unwrapped Integer.
        If GetType(T).IsAssignableFrom(value.GetType()) Then

            Return CType(value, T)
        Else
            Try
                Return CType(Convert.ChangeType(value, GetTargetType(Of T)()), T)

            Catch
                Return Nothing
            End Try
        End If
    End Function

    Private Function GetTargetType(Of T)() As Type

        Dim targetType = GetType(T)

        ' Matches only closed Nullable(Of X) types; other generics such as List(Of X) are returned
        ' unchanged.
        If targetType.IsGenericType AndAlso
           targetType.GetGenericTypeDefinition() = GetType(Nullable(Of )).GetGenericTypeDefinition() Then


            Return Nullable.GetUnderlyingType(targetType)
        End If
        Return targetType
    End Function

    Private Function GetDefaultValue(Of T)() As T
        ' Value types get a fresh default instance; reference types get Nothing.
        If GetType(T).IsValueType Then

            Return Activator.CreateInstance(Of T)()
        End If

        Return Nothing
    End Function

    <Extension()>
    Public Function ToJson(dataTable As DataTable,
                           Optional writeIndented As Boolean = False) As String

        ' A null or row-less table short-circuits to an empty JSON array without building options.
        If dataTable Is Nothing OrElse dataTable.Rows.Count = 0 Then
            Return "[]"
        End If

        Dim serializedData As New List(Of Dictionary(Of String, Object))(dataTable.Rows.Count)

        Dim options = New JsonSerializerOptions() With {
             .WriteIndented = writeIndented,
            .PropertyNamingPolicy = Nothing,
             .DefaultIgnoreCondition = JsonIgnoreCondition.Never
             }
        Dim cols As Integer = dataTable.Columns.Count
        ' Column names are read once up front so the row loop only indexes arrays.
        Dim colNames(cols - 1) As String
        Dim colTypes(cols - 1) As Type
        For i As Integer = 0 To cols - 1

            colNames(i) = dataTable.Columns(i).ColumnName
            colTypes(i) = dataTable.Columns(i).DataType
        Next

        For Each row As DataRow In dataTable.Rows

            Dim rowDict As New Dictionary(Of String, Object)(cols)

            For i As Integer = 0 To cols - 1
                Dim val = row(i)
                If val Is DBNull.Value Then
                    ' DBNull is replaced by Nothing so the serializer writes null instead of
                    ' trying to serialize the DBNull object.
                    rowDict(colNames(i)) = Nothing
                Else
                    rowDict(colNames(i)) = val
                End If
            Next

            serializedData.Add(rowDict)
        Next

        Return JsonSerializer.Serialize(serializedData, options)

    End Function

    <Extension()>
    Public Async Function ToJsonAsync(dataTable As DataTable,
                                      stream As Stream,
                                      Optional writeIndented As Boolean = False) As Task

        If dataTable Is Nothing OrElse dataTable.Rows.Count = 0 Then
            ' Writes exactly the two UTF-8 bytes of "[]".
            Await stream.WriteAsync(Encoding.UTF8.GetBytes("[]"), 0, 2)
            Return
        End If

        ' Only indentation is configured here; other options keep System.Text.Json defaults.
        Dim options = New JsonSerializerOptions() With {.WriteIndented = writeIndented}

        Dim serializedData As New List(Of Dictionary(Of String, Object))(dataTable.Rows.Count)

        Dim cols As Integer = dataTable.Columns.Count
        Dim colNames(cols - 1) As String

        For i As Integer = 0 To cols - 1
            colNames(i) = dataTable.Columns(i).ColumnName

        Next

        For Each row As DataRow In dataTable.Rows

            Dim rowDict As New Dictionary(Of String, Object)(cols)

            For i As Integer = 0 To cols - 1
                Dim val = row(i)
                rowDict(colNames(i)) = If(val Is DBNull.Value, Nothing, val)

            Next

            serializedData.Add(rowDict)

        Next

        ' The stream is written but not closed; the caller keeps ownership of it.
        Await JsonSerializer.SerializeAsync(stream, serializedData, options)
    End Function

End Module
End Namespace
