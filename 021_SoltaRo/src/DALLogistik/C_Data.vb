' Runs SQL for the logistics library, each call on its own connection built from
' C_LogistikDLL.GetConnectionString and closed by its Using block, never on the shared connection.
' Every query path wraps a failure in a new exception whose message carries the command text and
' keeps the original as inner exception. The second half turns loosely typed input such as strings
' and boxed values into nullable values and SqlParameters, mapping empty or missing input to
' DBNull so callers can pass form values straight through.
Imports Microsoft.Data.SqlClient

Namespace DALLogistik
Friend Class C_Data

    ''' <summary>
    ''' Text command without parameters, so any values must already be part of strSQL.
    ''' </summary>
    Public Shared Sub ExecuteSQL(strSQL As String)

        Using con As New SqlConnection(C_LogistikDLL.GetConnectionString)

            Dim cmd As New SqlCommand(strSQL, con)
            cmd.CommandType = CommandType.Text
            Try
                con.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw New Exception("Fehler SQL: " + ex.Message + vbCrLf + "Command:" + vbCrLf + strSQL, ex)
            End Try
        End Using

    End Sub

    Public Shared Function Table(strSQL As String) As DataTable

        Dim tab As New DataTable
        Using con As New SqlConnection(C_LogistikDLL.GetConnectionString)

            Dim cmd As New SqlCommand(strSQL, con)
            Dim myAdapter As New SqlDataAdapter(cmd)
            cmd.CommandType = CommandType.Text
            Try
                con.Open()
                myAdapter.Fill(tab)
            Catch ex As Exception
                Throw New Exception("Fehler SQL: " + ex.Message + vbCrLf + "Command:" + vbCrLf + strSQL, ex)
            End Try
        End Using
        Return tab

    End Function

    ''' <summary>
    ''' Shortcut that treats the text as a stored procedure name.
    ''' </summary>
    Public Shared Function Table(actionSQL As String, ByRef Par As SqlParameter()) As DataTable
        Return Table(actionSQL, Par, True)
    End Function

    ''' <summary>
    ''' The caller's parameters are added before the fill; with isStorageProc False the same
    ''' parameters bind to placeholders in plain SQL text.
    ''' </summary>
    Public Shared Function Table(actionSQL As String, ByRef Par As SqlParameter(), isStorageProc As Boolean) As DataTable
        Dim tab As DataTable
        Using con As New SqlConnection(C_LogistikDLL.GetConnectionString)
            Dim cmd As New SqlCommand(actionSQL, con)
            Dim myAdapter As New SqlDataAdapter(cmd)
            If isStorageProc Then cmd.CommandType = CommandType.StoredProcedure Else cmd.CommandType = CommandType.Text
            cmd.Parameters.AddRange(Par)

            Dim dataTab As New DataTable
            Try
                con.Open()
                myAdapter.Fill(dataTab)
            Catch ex As Exception
                Throw New Exception("Fehler SQL: " + ex.Message + vbCrLf + "Command:" + vbCrLf + actionSQL, ex)
            End Try
            tab = dataTab
        End Using
        Return tab
    End Function

    ''' <summary>
    ''' Unlike the parameterised Table, this always runs the text as plain SQL, never as a stored
    ''' procedure.
    ''' </summary>
    Public Shared Sub ExecuteSQL(actionSQL As String, ParamArray parameter As Microsoft.Data.SqlClient.SqlParameter())
        Using con As New SqlConnection(C_LogistikDLL.GetConnectionString)

            Dim cmd As New SqlCommand(actionSQL, con)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddRange(parameter)
            Try
                con.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw New Exception("Fehler SQL: " + ex.Message + vbCrLf + "Command:" + vbCrLf + actionSQL, ex)
            End Try
        End Using
    End Sub

#Region " Value Service "

    Public Shared Function VarBinaryValue(strSQL As String) As Byte()
        Dim varVal As Byte() = Nothing

        Using con As New SqlConnection(C_LogistikDLL.GetConnectionString)

            Dim cmd As New SqlCommand(strSQL, con)
            cmd.CommandType = CommandType.Text
            Try
                con.Open()
                Using Reader As SqlDataReader = cmd.ExecuteReader()
                    ' The first GetBytes call, with no buffer, returns the total length of column
                    ' 0, which sizes the array; the second copies the bytes in. No row gives
                    ' Nothing, a zero-length value gives an empty array, and errors in the two
                    ' reads are swallowed instead of wrapped.
                    If Reader.Read() Then
                        If Reader.HasRows Then
                            Try
                                ReDim varVal(Convert.ToInt32(Reader.GetBytes(0, 0, Nothing, 0, Integer.MaxValue)) - 1)
                                Reader.GetBytes(0, 0, varVal, 0, varVal.Length)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End Using

            Catch ex As Exception
                Throw New Exception("Fehler SQL: " + ex.Message + vbCrLf + "Command:" + vbCrLf + strSQL, ex)
            End Try
        End Using

        Return varVal

    End Function

    ''' <summary>
    ''' Nothing and any value whose text is empty give Nothing; anything else goes through CInt, so
    ''' non-numeric text throws.
    ''' </summary>
    Public Shared Function ConvertIntValue(value As Object) As Integer?
        Dim intVal As Integer?

        If value Is Nothing Then
            intVal = Nothing
        Else
            If value.ToString = "" Then
                intVal = Nothing
            Else
                intVal = CInt(value)
            End If
        End If
        Return intVal
    End Function

    Public Shared Function ConvertDecValue(value As Object) As Decimal?
        Dim decVal As Decimal?

        If value Is Nothing Then
            decVal = Nothing
        Else
            If value.ToString = "" Then
                decVal = Nothing
            Else
                ' Finds the culture's decimal separator by formatting 0 as "0.0" and taking the
                ' second character, then rewrites the other separator to it: under a comma culture
                ' "12.5" becomes "12,5" and CDec gives 12.5. With any other separator no case
                ' matches and the result stays Nothing.
                Select Case Mid(Format(0, "0.0"), 2, 1)
                    Case ","
                        decVal = CDec(Replace(CStr(value), ".", ","))
                    Case "."
                        decVal = CDec(Replace(CStr(value), ",", "."))
                End Select
            End If
        End If
        Return decVal
    End Function

    Public Shared Function ConvertDateValue(value As Object) As Date?
        Dim dteVal As Date?

        If value Is Nothing Then
            dteVal = Nothing
        Else
            If value.ToString = "" Then
                dteVal = Nothing
            Else
                ' Expects day-first text such as "05.03.24 14:30"; ReDim Preserve pads each split
                ' to a fixed count, so a missing time part or seconds field reads as an empty
                ' value instead of falling out of range.
                Dim arrayDate() As String = Split(value.ToString(), " ")
                ReDim Preserve arrayDate(1)

                Dim arrayDay() As String = Split(arrayDate(0), ".")
                ReDim Preserve arrayDay(2)

                Dim arrayTime() As String = Split(arrayDate(1), ":")
                ReDim Preserve arrayTime(2)

                If arrayDate(0) = "" Then
                    dteVal = Nothing
                Else
                    ' With no time part the fields come from Today, which carries no time, so the
                    ' result is midnight.
                    If arrayDate(1) = "" Then
                        arrayTime(0) = DateAndTime.Today().Hour
                        arrayTime(1) = DateAndTime.Today().Minute
                        arrayTime(2) = DateAndTime.Today().Second
                    End If
                    ' Missing seconds count as 0, so "14:30" becomes 14:30:00.
                    If Not IsNumeric(arrayTime(2)) Then arrayTime(2) = 0

                    If (IsNumeric(arrayDay(0))) And (IsNumeric(arrayDay(1))) And (IsNumeric(arrayDay(2))) And
                       (IsNumeric(arrayTime(0))) And (IsNumeric(arrayTime(1))) And (IsNumeric(arrayTime(2))) Then

                        ' Only text whose parts are all numeric and within these bounds is rebuilt
                        ' into a Date, the year going through the calendar's two-digit-year rule
                        ' so "24" becomes a four-digit year; otherwise value keeps the original
                        ' text and CDate parses it with the current culture.
                        If (CDbl(arrayDay(0)) <= 31) And (CDbl(arrayDay(1)) <= 12) And (CDbl(arrayDay(2)) <= 2500) And
                           (CDbl(arrayTime(0)) <= 24) And (CDbl(arrayTime(1)) <= 60) And (CDbl(arrayTime(2)) <= 60) Then
                            value = New Date(Globalization.CultureInfo.CurrentCulture.Calendar.ToFourDigitYear(CInt(arrayDay(2))), Right("00" + arrayDay(1), 2), Right("00" + arrayDay(0), 2), Right("00" + arrayTime(0), 2), Right("00" + arrayTime(1), 2), Right("00" + arrayTime(2), 2))
                        End If
                    End If
                    dteVal = CDate(value)
                End If
            End If
        End If
        Return dteVal
    End Function

    Public Shared Function ParBindInt32(nameOfPar As String, ID As Object) As SqlParameter
        Dim par As SqlParameter

        Dim objValue As Object = DBNull.Value
        Dim useValue As Boolean = False
        ' Nothing, empty text and 0 all bind as DBNull, so 0 is never sent as a real value: ID "0"
        ' gives DBNull, ID 7 gives 7. Non-numeric text throws in CInt.
        If Not (ID Is Nothing) Then
            If Not ID.ToString = "" Then
                If Not CInt(ID) = 0 Then
                    useValue = True
                End If
            End If
        End If
        If useValue = True Then
            par = New SqlParameter(nameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, CInt(ID))
        Else
            par = New SqlParameter(nameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, objValue)
        End If
        Return par

    End Function

    Public Shared Function ParBindVarBinary(nameOfPar As String, value As Object) As Microsoft.Data.SqlClient.SqlParameter
        Dim par As Microsoft.Data.SqlClient.SqlParameter
        ' Only a real Byte() is bound, with its own length as size; Nothing, DBNull or any other
        ' type becomes a NULL of size 0.
        If value Is Nothing OrElse IsDBNull(value) OrElse (Not value.GetType().Name = "Byte[]") Then
            par = New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.VarBinary, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, DBNull.Value)
        Else
            par = New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.VarBinary, value.Length, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
        End If

        Return par
    End Function

    ''' <summary>
    ''' Binds the string as given, without mapping empty text to NULL.
    ''' </summary>
    Public Shared Function ParBindNVarCh(nameOfPar As String, Lenght As Integer, value As String) As SqlParameter
        Dim par As New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
        Return par
    End Function

    Public Shared Function ParBindNVarCh(nameOfPar As String, Lenght As Integer, value As String, nullAble As Boolean) As SqlParameter
        Dim par As SqlParameter
        ' In VB, Nothing equals "", so both an empty and a missing string become DBNull when
        ' nullAble is True; with False an empty string is sent as is.
        If value = "" AndAlso nullAble <> False Then
            par = New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, DBNull.Value)
        Else
            par = New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
        End If
        Return par
    End Function

    Public Shared Function ParBindDec(nameOfPar As String, Precision As Integer, Scale As Integer, _value As String) As SqlParameter
        Dim par As SqlParameter
        Dim value As Decimal?

        ' Empty text gives DBNull; other text goes through CDec under the current culture, and
        ' Precision also serves as the parameter size.
        If _value = "" Then
            value = Nothing
        Else
            value = CDec(_value)
        End If
        par = New SqlParameter(nameOfPar, SqlDbType.Decimal, Precision, ParameterDirection.Input, True, CByte(Precision), CByte(Scale), nameOfPar, DataRowVersion.Current, If(value.HasValue, CObj(value.Value), CObj(DBNull.Value)))
        Return par
    End Function

    Public Shared Function ParBindDate(nameOfPar As String, value As Date?) As SqlParameter
        Dim par As New SqlParameter(nameOfPar, SqlDbType.Date, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, If(value.HasValue, CObj(value.Value), CObj(DBNull.Value)))
        Return par
    End Function

    Public Shared Function ParBindDateTime(nameOfPar As String, value As Date?) As SqlParameter
        Dim par As SqlParameter
        Dim objValue As Object = DBNull.Value
        ' The default Date, 01.01.0001 00:00, counts as no value too, so it binds as DBNull just
        ' like a missing date.
        If value.HasValue AndAlso value.Value <> Nothing Then objValue = value
        par = New SqlParameter(nameOfPar, SqlDbType.DateTime, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, objValue)

        Return par
    End Function

    Public Shared Function ParBindGUID(nameOfPar As String, value As String) As SqlParameter
        ' The text must be a valid GUID, since New Guid throws otherwise, and this overload has no
        ' DBNull path.
        Dim par As New SqlParameter(nameOfPar, SqlDbType.UniqueIdentifier, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, New Guid(value))
        Return par
    End Function

#End Region

End Class
End Namespace
