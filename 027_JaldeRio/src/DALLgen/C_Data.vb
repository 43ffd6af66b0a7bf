' Runs SQL against SQL Server and builds typed input SqlParameters, converting loosely typed
' values along the way. Each executing method opens its own connection from
' C_ObneZoGenDLL.GetConnectionString inside a Using block, so it is disposed even on error. Each
' runs exactly one command. A failure while opening or running is rethrown as an Exception whose
' message combines the original message and the SQL text, with the original kept as the inner
' exception. The Convert helpers turn text values into nullable Integer, Decimal or Date. The
' ParBind helpers map empty input to DBNull so callers can pass their results to the parameterized
' overloads.
Imports Microsoft.Data.SqlClient

Namespace DALLgen
Friend Class C_Data


    Public Shared Sub ExecuteSQL(ByVal strSQL As String)
        Using c As New SqlConnection(C_ObneZoGenDLL.GetConnectionString)
            Dim cmd As New SqlCommand(strSQL, c)
            cmd.CommandType = System.Data.CommandType.Text
            Try
                c.Open()
                cmd.ExecuteNonQuery()
            Catch evEmail As Exception
                ' Produces a message such as "Fehler SQL: <message>", then a line break,
                ' "Command:", another line break and the full SQL, so the failing statement is
                ' visible in logs.
                Throw New Exception("Fehler SQL: " & evEmail.Message + vbCrLf & "Command:" & vbCrLf & strSQL, evEmail)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Returns the filled table. If anything fails, the wrapped exception is thrown instead and no
    ''' partial table reaches the caller.
    ''' </summary>
    Public Shared Function Table(ByVal strSQL As String) As DataTable
        Dim dt As New System.Data.DataTable
        Using c As New SqlConnection(C_ObneZoGenDLL.GetConnectionString)
            Dim cmd As New SqlCommand(strSQL, c)
            Dim da As New SqlDataAdapter(cmd)
            cmd.CommandType = System.Data.CommandType.Text
            Try
                c.Open()
                da.Fill(dt)
            Catch evEmail As Exception
                Throw New Exception("Fehler SQL: " & evEmail.Message + vbCrLf & "Command:" & vbCrLf & strSQL, evEmail)
            End Try
        End Using
        Return dt
    End Function

    Public Shared Function Table(ByVal actionSQL As String, ByRef Par() As SqlParameter) As DataTable
        ' This overload treats actionSQL as a stored-procedure name, not as query text.
        Return Table(actionSQL, Par, True)
    End Function


    Public Shared Function Table(ByVal actionSQL As String, ByRef Par() As SqlParameter, _
                             ByVal isStorageProc As Boolean) As DataTable
        Using c As New SqlConnection(C_ObneZoGenDLL.GetConnectionString)
            Dim cmd As New SqlCommand(actionSQL, c)
            Dim da As New SqlDataAdapter(cmd)
            ' isStorageProc chooses between StoredProcedure and Text. In Text mode the parameter
            ' names must appear in the SQL.
            If isStorageProc = True Then
                cmd.CommandType = CommandType.StoredProcedure
            Else
                cmd.CommandType = CommandType.Text
            End If
            'Add executed Parameter
            cmd.Parameters.AddRange(Par)
            Dim dt As New DataTable
            Try
                c.Open()
                da.Fill(dt)
            Catch actionFehler As Exception
                Throw New Exception("Fehler SQL: " & actionFehler.Message + vbCrLf & "Command:" & vbCrLf & actionSQL, actionFehler)
            End Try
            ' Returning inside the Using block still disposes the connection on the way out.
            Return dt
        End Using
    End Function

    Public Shared Sub ExecuteSQL(ByVal actionSQL As String, ByVal parameter() As SqlParameter)
        Using c As New SqlConnection(C_ObneZoGenDLL.GetConnectionString)
            Dim cmd As New SqlCommand(actionSQL, c)
            ' Always runs as Text, unlike the Table overload with two arguments, so a stored
            ' procedure has to be called with EXEC in actionSQL.
            cmd.CommandType = System.Data.CommandType.Text
            'Add par
            cmd.Parameters.AddRange(parameter)
            Try
                c.Open()
                cmd.ExecuteNonQuery()

            Catch actionFehler As Exception
                Throw New Exception("Fehler SQL: " & actionFehler.Message & vbCrLf & "Command:" & vbCrLf & actionSQL, actionFehler)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Reads the first column of the first row as a byte array. Returns Nothing when the query
    ''' yields no row.
    ''' </summary>
    Public Shared Function VarBinaryValue(ByVal strSQL As String) As Byte()
        Dim vartBinary() As Byte = Nothing
        Using c As New SqlConnection(C_ObneZoGenDLL.GetConnectionString)
            Dim cmd As New SqlCommand(strSQL, c)
            cmd.CommandType = System.Data.CommandType.Text
            Try
                c.Open()
                Using rdr As SqlDataReader = cmd.ExecuteReader()
                    ' Read returns False for an empty result, so vartBinary stays Nothing.
                    If rdr.Read AndAlso rdr.HasRows Then
                        Try
                            ' GetBytes with a Nothing buffer returns the total length of the
                            ' value. Subtracting 1 gives the upper bound: a 10-byte value gives
                            ' buffsize 9, and ReDim 0 To 9 makes 10 elements.
                            Dim buffsize As Integer = Convert.ToInt32(rdr.GetBytes(0, _
                                         0, Nothing, 0, Integer.MaxValue)) - 1
                            ReDim vartBinary(0 To buffsize)
                            rdr.GetBytes(0, 0, vartBinary, 0, vartBinary.Length)

                        Catch actionFehler As Exception
                        End Try
                    End If
                End Using
            Catch actionFehler As Exception
                Throw New Exception("Fehler SQL: " & actionFehler.Message + vbCrLf & "Command:" & vbCrLf & strSQL, actionFehler)
            End Try
        End Using
        Return vartBinary
    End Function
    ''' <summary>
    ''' Nothing and any value whose text is empty (DBNull.Value included, since its ToString is
    ''' empty) give Nothing. Anything else goes through CInt, which throws on non-numeric text and
    ''' rounds a Double half to even, so 2.5 gives 2.
    ''' </summary>
    Public Shared Function ConvertIntValue(ByVal value As Object) As Integer?
        If (value Is Nothing) Then
            ConvertIntValue = Nothing
        ElseIf value.ToString = "" Then
            ConvertIntValue = Nothing
        Else
            Return CInt(value)
        End If
    End Function

    Public Shared Function ConvertDecValue(ByVal value As Object) As Decimal?
        If (value Is Nothing) Then
            ConvertDecValue = Nothing
        ElseIf value.ToString = "" Then
            ConvertDecValue = Nothing
        Else
            ' Format(0, "0.0") renders zero with the current culture's decimal separator, and Mid
            ' takes that character. Dots or commas in the value are then swapped to match. For
            ' example, under a comma culture "12.5" becomes "12,5", which is 12.5. If the
            ' separator is neither character, no Case matches and the function returns Nothing.
            Select Case Mid(Format(0, "0.0"), 2, 1)
                Case ","
                    Return (CDec(Replace(value, ".", ",")))
                Case "."
                    Return (CDec(Replace(value, ",", ".")))
            End Select
        End If
    End Function

    ''' <summary>
    ''' Parses day-first text of the form "d.m.y h:m:s". The time, and seconds within it, may be
    ''' left out.
    ''' </summary>
    Public Shared Function ConvertDateValue(ByVal value As Object) As DateTime?
        If (value Is Nothing) Then
            ConvertDateValue = Nothing
            Exit Function
        End If
        If value.ToString = "" Then
            ConvertDateValue = Nothing
        Else
            ' ReDim Preserve guarantees two parts here and three for the date and time splits.
            ' Missing parts become Nothing, which VB compares equal to "".
            Dim arr As String() = Split(value.ToString, " ")
            ReDim Preserve arr(1)
            Dim arrD As String() = Split(arr(0), ".")
            ReDim Preserve arrD(2)
            Dim arrT As String() = Split(arr(1), ":")
            ReDim Preserve arrT(2)
            ' An empty date part, for example text starting with a space, gives Nothing.
            If arr(0) = "" Then
                ConvertDateValue = Nothing
                Exit Function
            End If
            ' Today carries a time of 00:00:00, so text without a time part gets midnight.
            If arr(1) = "" Then
                arrT(0) = Today.Hour
                arrT(1) = Today.Minute
                arrT(2) = Today.Second
            End If
            ' Missing or non-numeric seconds become 0, so "5.3.2024 14:30" gets 14:30:00.
            If Not IsNumeric(arrT(2)) Then arrT(2) = 0
            ' Only when all six parts are numeric and within these upper bounds is a Date built
            ' from the parts. Otherwise value keeps the original text, and CDate below parses it
            ' using the current culture.
            If CBool(IsNumeric(arrD(0))) And CBool(IsNumeric(arrD(1))) And CBool(IsNumeric(arrD(2))) _
         And CBool(IsNumeric(arrT(0))) And CBool(IsNumeric(arrT(1))) And CBool(IsNumeric(arrT(2))) Then
                If (CDbl(arrD(0)) <= 31) And (CDbl(arrD(1)) <= 12) And (CDbl(arrD(2)) <= 2500) _
                  And (CDbl(arrT(0)) <= 24) And (CDbl(arrT(1)) <= 60) And (CDbl(arrT(2)) <= 60) Then
                    ' The other parts are padded and cut to a fixed width before conversion. A two-digit
                    ' year takes the calendar's century, e.g. "5.3.24" gives 2024.
                    value = New Date(Globalization.CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(CInt(arrD(2))), Right("00" & arrD(1), 2), Right("00" & arrD(0), 2), _
                               Right("00" & arrT(0), 2), Right("00" & arrT(1), 2), Right("00" & arrT(2), 2))
                End If
            End If
            Return CDate(value)
        End If
    End Function
    Public Shared Function ParBindInt32(ByVal nameOfPar As String, ByVal ID As Object) As SqlParameter
        'Int Par, DBNull if ID is empty or 0
        Dim dbNullValue As Object = DBNull.Value
        Dim catchValue As Boolean = False
        ' OrElse short-circuits, so CInt runs only on non-empty input. Nothing, empty text or 0
        ' all become DBNull, and non-numeric text throws InvalidCastException.
        If ((ID Is Nothing) OrElse (ID.ToString = "") OrElse (CInt(ID) = 0)) Then
        Else
            catchValue = True
        End If
        If catchValue = True Then
            Return New SqlParameter(nameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, _
                                    0, 0, nameOfPar, DataRowVersion.Current, CInt(ID))
        Else
            Return New SqlParameter(nameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, _
                                    0, 0, nameOfPar, DataRowVersion.Current, dbNullValue)
        End If
    End Function
    Public Shared Function ParBindVarBinary(ByVal nameOfPar As String, ByVal value As Object) As SqlParameter
        ' Only a real Byte() is sent. Nothing, DBNull or any other type becomes DBNull, and the
        ' size is set to the array length.
        If (value Is Nothing) OrElse IsDBNull(value) OrElse value.GetType.Name <> "Byte[]" Then
            Return New SqlParameter(nameOfPar, SqlDbType.VarBinary, 0, ParameterDirection.Input, True, _
                                    0, 0, nameOfPar, DataRowVersion.Current, DBNull.Value)
        Else
            Return New SqlParameter(nameOfPar, SqlDbType.VarBinary, value.Length, ParameterDirection.Input, True, _
                                    0, 0, nameOfPar, DataRowVersion.Current, value)
        End If
    End Function

    Public Shared Function ParBindNVarCh(ByVal nameOfPar As String, ByVal Lenght As Integer, ByVal value As String) _
           As SqlParameter
        Return New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, _
                                ParameterDirection.Input, True, 0, 0, nameOfPar, _
                                DataRowVersion.Current, value)
    End Function

    ''' <summary>
    ''' When nullAble is True, "" or Nothing (VB treats both as equal to "") is sent as DBNull. When
    ''' it is False, the value is passed through unchanged.
    ''' </summary>
    Public Shared Function ParBindNVarCh(ByVal nameOfPar As String, ByVal Lenght As Integer, ByVal value As String, ByVal nullAble As Boolean) _
          As SqlParameter
        If (value = "") AndAlso (nullAble <> False) Then
            Return New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, _
                                    ParameterDirection.Input, True, 0, 0, nameOfPar, _
                                   DataRowVersion.Current, DBNull.Value)
        Else
            Return New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, _
                                    ParameterDirection.Input, True, 0, 0, nameOfPar, _
                                   DataRowVersion.Current, value)
        End If
    End Function

    ''' <summary>
    ''' Empty or Nothing text becomes DBNull. Other text goes through CDec using the current
    ''' culture. Precision is passed as both size and precision.
    ''' </summary>
    Public Shared Function ParBindDec(ByVal nameOfPar As String, ByVal Precision As Integer, ByVal Scale As Integer, ByVal _value As String) As SqlParameter
        Dim value As Decimal?
        If _value = "" Then
            value = Nothing
        Else
            value = CDec(_value)
        End If

        'Par Value
        Return New SqlParameter(nameOfPar, SqlDbType.Decimal, Precision, _
                               ParameterDirection.Input, True, _
                               Precision, Scale, nameOfPar, _
                              DataRowVersion.Current, If(value.HasValue, CObj(value.Value), CObj(DBNull.Value)))
    End Function
    Public Shared Function ParBindDate(ByVal nameOfPar As String, ByVal value As Nullable(Of DateTime)) As SqlParameter
        'Date Par Value
        Return New SqlParameter(nameOfPar, SqlDbType.Date, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, If(value.HasValue, CObj(value.Value), CObj(DBNull.Value)))
    End Function
    ''' <summary>
    ''' Both Nothing and a value equal to the default Date (1.1.0001 00:00:00) are sent as DBNull.
    ''' Any other value is passed through.
    ''' </summary>
    Public Shared Function ParBindDateTime(ByVal nameOfPar As String, ByVal value As Nullable(Of DateTime)) As SqlParameter
        Dim dbNullValue As Object = DBNull.Value
        'Date Par Value
        If (value.HasValue AndAlso value.Value = Nothing) OrElse (value.HasValue = False) Then
        Else
            dbNullValue = value
        End If
        Return New SqlParameter(nameOfPar, SqlDbType.DateTime, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, dbNullValue)
    End Function

    Public Shared Function ParBindGUID(ByVal nameOfPar As String, ByVal value As String) As SqlParameter
        ' The text must be in GUID format. New Guid throws FormatException on malformed text and
        ' ArgumentNullException on Nothing.
        Return New SqlParameter(nameOfPar, SqlDbType.UniqueIdentifier, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, New Guid(value))
    End Function
End Class
End Namespace
