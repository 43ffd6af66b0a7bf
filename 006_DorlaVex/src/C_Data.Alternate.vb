' Keeps one shared SQL Server connection and one optional shared transaction for the whole
' process, and runs queries and commands over them. Instance opens the connection once and stores
' its string. DataSet, Table, ExecuteSQL, ExecuteSQLsp and VarBinaryValue each build a command on
' that connection and attach the transaction whenever TransactionIsActive is true. The ParBind
' functions build typed input parameters for callers to pass into those methods. On failure,
' CheckAppName decides between rethrowing with the command text appended and calling
' ErrorOfExecute, which rethrows inside a transaction and otherwise shows a dialog and ends the
' process.
Imports DevExpress.XtraEditors
Imports CalbeTra
Imports DevExpress.XtraSplashScreen


Public Class C_Data

    ''' <summary>
    ''' Default command timeout in seconds, which is also the lowest value the SQLCommandTimeOut
    ''' setter accepts.
    ''' </summary>
    Private Shared _cmdTimeOut As Int32 = 30
    Private Shared _strConnectionString As String = ""
    ''' <summary>
    ''' The one connection every method uses; only Instance assigns it and only CloseConnection
    ''' clears it.
    ''' </summary>
    Private Shared _myConnection As Microsoft.Data.SqlClient.SqlConnection = Nothing
    ''' <summary>
    ''' BeginTransaction sets this and nothing here resets it. TransactionIsActive reads its
    ''' Connection, which ADO.NET sets to Nothing after Commit or Rollback, so a finished
    ''' transaction is no longer attached to new commands.
    ''' </summary>
    Private Shared _myTransaction As Microsoft.Data.SqlClient.SqlTransaction = Nothing
    ''' <summary>
    ''' Product names whose errors are rethrown to the caller instead of going to ErrorOfExecute;
    ''' CheckAppName compares them to Application.ProductName without regard to case.
    ''' </summary>
    Private Shared ReadOnly ListOfApp As New List(Of String)({"WinforstPro NG",
                                                              "ObneZoSN",
                                                              "ObneZoBB",
                                                              "ObneZoMV",
                                                              "WinforstPro NG PHA",
                                                              "WfpGenResDB",
                                                              "ObneZoPHA_Actions",
                                                              "ObneZoJALVEVIA_Lieferschein",
                                                              "ObneZo_Jaltatra",
                                                              "WfpMaplex",
                                                              "ObneZoHBF"})
    ''' <summary>
    ''' Instance checks the trimmed, upper-cased SQLIsolationLevel against these entries before
    ''' sending it to the server.
    ''' </summary>
    Private Shared ReadOnly ListOfIsolationLevels As New List(Of String)({"READ UNCOMMITTED",
                                                                          "READ COMMITTED",
                                                                          "REPEATABLE READ",
                                                                          "SNAPSHOT",
                                                                          "SERIALIZABLE"})


    Public Shared Property SQLCommandTimeOut As Int32
        Get
            Return _cmdTimeOut
        End Get
        Set(value As Int32)
            ' Smaller values are silently ignored: setting 10 keeps the previous value, while
            ' setting 120 is stored.
            If (value >= 30) Then
                _cmdTimeOut = value
            End If

        End Set
    End Property

    ''' <summary>
    ''' Free text that Instance applies only when it matches an entry of ListOfIsolationLevels; any
    ''' other value is ignored without an error.
    ''' </summary>
    Public Shared Property SQLIsolationLevel As String

    Public Shared ReadOnly Property GetSqlConnectionString As String
        Get
            Return _strConnectionString
        End Get

    End Property

    Public Shared ReadOnly Property GetSqlServer As String
        Get
            ' Returns "" when no open connection exists, so ServerVersion is only read from an
            ' open connection.
            Return If(ConnOK(), _myConnection?.ServerVersion, "")
        End Get
    End Property


    Public Shared Function GetSqlConnection() As Microsoft.Data.SqlClient.SqlConnection
        Return _myConnection
    End Function


    ''' <summary>
    ''' Opens a new connection only when none is open, so a second call with a different string
    ''' keeps the existing connection and the old stored string. Errors from Open reach the caller.
    ''' </summary>
    Public Shared Function Instance(ByVal strConnection As String) As Microsoft.Data.SqlClient.SqlConnection
        If ConnOK() = False Then
            _strConnectionString = strConnection
            _myConnection = New Microsoft.Data.SqlClient.SqlConnection(strConnection)
            _myConnection.Open()
        End If

        ' Runs on every call, including calls that reuse an open connection, and only when the
        ' product name equals the first ListOfApp entry. It goes through ExecuteSQL, so it joins
        ' an active transaction. The untrimmed setting is sent as entered, e.g. " read committed
        ' ".
        If Application.ProductName = "WinforstPro NG" AndAlso SQLIsolationLevel <> "" AndAlso ListOfIsolationLevels.Contains(SQLIsolationLevel.Trim.ToUpper) Then
            ExecuteSQL("SET TRANSACTION ISOLATION LEVEL " & SQLIsolationLevel)
        End If

        ' Gives Nothing instead of a connection whose state is not Open.
        Return IIf(ConnOK(), _myConnection, Nothing)

    End Function


    ''' <summary>
    ''' True only when a connection object exists and its State is Open; Closed, Broken and
    ''' Connecting all count as not OK.
    ''' </summary>
    Public Shared Function ConnOK() As Boolean
        ConnOK = False
        If (Not _myConnection Is Nothing) AndAlso _myConnection.State = ConnectionState.Open Then
            ConnOK = True
        End If
    End Function


    ''' <summary>
    ''' A connection in any state other than Open is left in _myConnection. ClearAllPools discards
    ''' pooled physical connections, so the next Instance starts a new one. The stored connection
    ''' string is kept.
    ''' </summary>
    Public Shared Sub CloseConnection()
        If ConnOK() Then
            _myConnection.Close()
            Microsoft.Data.SqlClient.SqlConnection.ClearAllPools()
            _myConnection = Nothing
        End If
    End Sub


    Public Shared Sub BeginTransaction()
        ' Needs an open connection from Instance; otherwise _myConnection is Nothing and this
        ' throws. Later commands pick up the transaction through TransactionIsActive.
        _myTransaction = _myConnection.BeginTransaction()
    End Sub


    Public Shared Sub Rollback()
        ' Throws if BeginTransaction has not run. Afterwards the transaction's Connection is
        ' Nothing, so TransactionIsActive turns False.
        _myTransaction.Rollback()
    End Sub


    Public Shared Sub Commit()
        ' Same precondition as Rollback; after the commit, new commands run outside any
        ' transaction.
        _myTransaction.Commit()
    End Sub


    Public Shared ReadOnly Property TransactionIsActive() As Boolean
        Get
            Return Not IsNothing(_myTransaction) AndAlso Not IsNothing(_myTransaction.Connection)
        End Get
    End Property


    ''' <summary>
    ''' Inside a transaction it throws a new exception carrying only the message, so the caller can
    ''' roll back; the original type and stack are not kept. Outside a transaction it builds a
    ''' report of the message, the SQL and the matching stack frames, closes any splash form, shows
    ''' the report and kills the process, so no code after the failing call runs.
    ''' </summary>
    Private Shared Sub ErrorOfExecute(ByVal TransAct As Boolean, ByRef ex As Exception, ByVal strSQL As String)
        If (TransAct) Then
            Throw New Exception(ex.Message)
        Else
            Dim strStackTrace As String = String.Format("Sql-Error:{0}{1}{0}{0}SQL-Statment: {0}{2}{0}{0}StackTrace:", ControlChars.CrLf, ex.Message, strSQL)
            ' Environment.StackTrace has one frame per line, so splitting at CR LF yields one
            ' array entry per frame.
            Dim arr() As String = Split(Environment.StackTrace, ControlChars.CrLf)
            For i As Int32 = LBound(arr) To UBound(arr)
                ' Names containing "OBNEZO" already match the ObneZoSN, ObneZoBB and ObneZoMV checks.
                ' Only WfpGenResDB adds further stack frames.
                If InStr(arr(i).ToUpper, "OBNEZO".ToUpper) Or InStr(arr(i).ToUpper, "ObneZoSN".ToUpper) Or InStr(arr(i).ToUpper, "ObneZoBB".ToUpper) Or InStr(arr(i).ToUpper, "ObneZoMV".ToUpper) Or InStr(arr(i).ToUpper, "WfpGenResDB".ToUpper) Then
                    strStackTrace = String.Concat(strStackTrace, ControlChars.CrLf, arr(i))
                End If
            Next

            Try
                ' Any error from closing the splash form is ignored, so the message box still
                ' appears.
                SplashScreenManager.CloseForm(False)
            Catch ex2 As Exception

            End Try

            XtraMessageBox.Show(strStackTrace, "Fehlermeldung", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Kill ends the process at once; Finally blocks and form closing events do not run.
            Process.GetCurrentProcess.Kill()
        End If
    End Sub

    ''' <summary>
    ''' Worked cases: "42" gives 42, while Nothing, "" and "abc" give Nothing. "4.5" passes
    ''' IsNumeric, and CType rounds it to the even 4. A numeric value outside the Int32 range throws
    ''' an overflow.
    ''' </summary>
    Private Shared Function parInt(ByVal pValue As Object) As Int32?
        If (pValue Is Nothing) Then
            Return Nothing
        ElseIf pValue.ToString = "" Then
            Return Nothing
        ElseIf IsNumeric(pValue) Then
            Return CType(pValue, Int32)
        Else
            Return Nothing
        End If
    End Function



    Public Shared Function ParBindInt32(ByVal nameOfPar As String, ByVal ID As Object) As Microsoft.Data.SqlClient.SqlParameter
        Dim val As Int32? = parInt(ID)
        ' A missing or non-numeric ID is sent as DBNull.
        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, Data.SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, If(val.HasValue, CObj(val.Value), DBNull.Value))
    End Function

    Public Shared Function ParBindSmallInt32(ByVal nameOfPar As String, ByVal ID As Object) As Microsoft.Data.SqlClient.SqlParameter
        Dim val As Int32? = parInt(ID)
        ' The nullable is boxed as it stands, so a missing value leaves Value as Nothing instead
        ' of DBNull.
        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, Data.SqlDbType.SmallInt, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, val)
    End Function

    Public Shared Function ParBindID(ByVal nameOfPar As String, ByVal _ID As String) As Microsoft.Data.SqlClient.SqlParameter
        Dim value As Int32
        ' Blank and "0" both give 0, which ExecuteSQLsp, and ExecuteSQL for text not ending in
        ' _DEL, later send as DBNull. Non-numeric text makes CInt throw.
        If Trim(_ID) = "" Or Trim(_ID) = "0" Then value = 0 Else value = CInt(_ID)

        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, Data.SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
    End Function


    ''' <summary>
    ''' A non-empty string is taken as a file path and its bytes are sent, and a byte array is sent
    ''' as it is. Anything else, including a path to a file that does not exist, falls through to a
    ''' size-0 DBNull parameter.
    ''' </summary>
    Public Shared Function ParBindVarBinary(ByVal nameOfPar As String, ByVal value As Object) As Microsoft.Data.SqlClient.SqlParameter
        If Not value Is Nothing AndAlso value.GetType().Name = "String" AndAlso value <> "" Then 'Der Parameter entspricht einer Datei
            If IO.File.Exists(value) Then
                Dim fs As New IO.FileStream(value, IO.FileMode.Open, IO.FileAccess.Read)
                ' The upper bound Length - 1 gives exactly Length bytes; an empty file gives a
                ' zero-length array.
                Dim buffer(CInt(fs.Length) - 1) As Byte
                fs.Read(buffer, 0, fs.Length)
                fs.Close()
                Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, Data.SqlDbType.VarBinary, buffer.Length, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, buffer)
            End If
        ElseIf Not value Is Nothing AndAlso Not IsDBNull(value) AndAlso value.GetType().Name = "Byte[]" Then
            Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, Data.SqlDbType.VarBinary, value.Length, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
        End If

        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, Data.SqlDbType.VarBinary, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, DBNull.Value)

    End Function

    Public Shared Function ParBindBit(ByVal nameOfPar As String, ByVal value As Boolean) As Microsoft.Data.SqlClient.SqlParameter
        ' Value is the Int32 1 or 0. The explicit Bit type keeps DbType at Boolean, which is what
        ' the zero-to-null checks in ExecuteSQLsp and ExecuteSQL test for.
        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.Bit) With {.Value = If(value, 1, 0)}
    End Function


    Public Shared Function ParBindNVarCh(ByVal nameOfPar As String, ByVal Lenght As Int32, ByVal value As String) As Microsoft.Data.SqlClient.SqlParameter
        ' The string is passed unchanged; ExecuteSQLsp may still turn "" or "NULL" into DBNull.
        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
    End Function

    Public Shared Function ParBindNVarCh(ByVal nameOfPar As String, ByVal Lenght As Int32, ByVal value As String, ByVal nullAble As Boolean) As Microsoft.Data.SqlClient.SqlParameter
        ' With nullAble True, both "" and Nothing become DBNull, because VB treats Nothing as
        ' equal to "".
        If value = "" AndAlso nullAble Then
            Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, DBNull.Value)
        Else
            Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
        End If
    End Function

    Public Shared Function ParBindDec(ByVal nameOfPar As String, ByVal Precision As Int32, ByVal Scale As Int32, ByVal _value As String) As Microsoft.Data.SqlClient.SqlParameter
        Dim value As Decimal?

        ' "" gives Nothing. CDec parses with the current culture, so the decimal separator follows
        ' the user's locale, and non-numeric text throws.
        If _value = "" Then value = Nothing Else value = CDec(_value)

        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.Decimal, Precision, ParameterDirection.Input, True, CByte(Precision), CByte(Scale), nameOfPar, DataRowVersion.Current, value)
    End Function


    Public Shared Function ParBindDate(ByVal nameOfPar As String,
                                       ByVal value As Date?
    ) As Microsoft.Data.SqlClient.SqlParameter
        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.Date, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
    End Function


    Public Shared Function ParBindDateTime(ByVal nameOfPar As String,
                                           ByVal value As DateTime?
    ) As Microsoft.Data.SqlClient.SqlParameter
        ' GetValueOrDefault returns MinValue when no value is given, so both Nothing and
        ' DateTime.MinValue are sent as DBNull; SQL datetime cannot store MinValue.
        Return New Microsoft.Data.SqlClient.SqlParameter(nameOfPar, SqlDbType.DateTime, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, If(value.GetValueOrDefault() = DateTime.MinValue, DBNull.Value, value))
    End Function


    ''' <summary>
    ''' Treats pSP as a stored procedure name and passes the parameters to it.
    ''' </summary>
    Public Shared Function DataSet(ByVal pSP As String, ByVal pSqlPar() As Microsoft.Data.SqlClient.SqlParameter) As DataSet
        Return DataSet(CommandType.StoredProcedure, pSP, pSqlPar)
    End Function

    Public Shared Function DataSet(ByVal pStrSQL As String) As DataSet
        Return DataSet(CommandType.Text, pStrSQL, {})
    End Function

    ''' <summary>
    ''' Shared core of both public overloads. Each result set becomes one table in the returned
    ''' DataSet.
    ''' </summary>
    Private Shared Function DataSet(ByVal pCommandType As CommandType, ByVal pActionSQL As String, ByVal pSqlPar() As Microsoft.Data.SqlClient.SqlParameter) As DataSet
        Dim ds As New DataSet

        ' Without a connection string or connection from Instance, an empty DataSet is returned
        ' and nothing runs.
        If _strConnectionString = "" OrElse _myConnection Is Nothing Then Return ds

        Dim myCommand As Microsoft.Data.SqlClient.SqlCommand = _myConnection.CreateCommand
        Dim hasTransaction As Boolean = False

        myCommand.CommandText = pActionSQL
        myCommand.CommandType = pCommandType
        myCommand.CommandTimeout = SQLCommandTimeOut

        If TransactionIsActive Then
            myCommand.Transaction = _myTransaction
            hasTransaction = True
        End If

        ' Parameters are added as given. An SqlParameter can belong to only one collection, so
        ' callers cannot reuse these objects on another command.
        For i As Int32 = 0 To pSqlPar.Length - 1
            myCommand.Parameters.Add(pSqlPar(i))
        Next

        Try
            Dim myReader As New Microsoft.Data.SqlClient.SqlDataAdapter(myCommand)
            ' The connection is already open, so Fill leaves it open after reading.
            myReader.Fill(ds)
            myCommand.Dispose()
            myReader.Dispose()
        Catch ex As Exception

            ' For listed products the original exception becomes the inner exception and "<leer>"
            ' stands in for empty text. Otherwise ErrorOfExecute either throws or ends the
            ' process.
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(String.Concat(ex.Message, vbCrLf, "Befehl: ", IIf(pActionSQL = "", "<leer>", pActionSQL)), ex)
            Else
                ErrorOfExecute(hasTransaction, ex, pActionSQL)
            End If

        End Try

        ' Reached only on success; if ErrorOfExecute throws or ends the process, no DataSet comes
        ' back.
        Return ds

    End Function


    Public Shared Function Table(ByVal NameOfStoredProc As String, ByRef Par() As Microsoft.Data.SqlClient.SqlParameter) As DataTable
        ' Only text beginning with "SELECT " after trimming, in any case, runs as text: "select *
        ' from x" runs as text, while "WITH ..." or a bare procedure name runs as a stored
        ' procedure.
        If Left(Trim(NameOfStoredProc), 7).Equals("SELECT ", StringComparison.CurrentCultureIgnoreCase) Then
            Return Table(CommandType.Text, NameOfStoredProc, Par)
        Else
            Return Table(CommandType.StoredProcedure, NameOfStoredProc, Par)
        End If
    End Function

    Public Shared Function Table(ByVal strSQL As String) As DataTable
        Return Table(CommandType.Text, strSQL, {})
    End Function

    ''' <summary>
    ''' Uses cmdTimeOut exactly as given, without the 30-second minimum of SQLCommandTimeOut.
    ''' </summary>
    Public Shared Function Table(ByVal strSQL As String, cmdTimeOut As Int32) As DataTable
        Dim DT As New DataTable
        Dim hasTransaction As Boolean = False

        ' Unlike DataSet, there is no check for a connection here, so a missing Instance call
        ' throws a NullReferenceException before the Try.
        Dim myCommand As Microsoft.Data.SqlClient.SqlCommand = _myConnection.CreateCommand
        myCommand.CommandText = strSQL
        myCommand.CommandType = CommandType.Text
        myCommand.CommandTimeout = cmdTimeOut

        If TransactionIsActive Then
            myCommand.Transaction = _myTransaction
            hasTransaction = True
        End If

        Try
            Dim myReader As New Microsoft.Data.SqlClient.SqlDataAdapter(myCommand)
            myReader.Fill(DT)
            myCommand.Dispose()
            myReader.Dispose()
        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbCrLf & "Befehl: " & strSQL, ex)
            Else
                ErrorOfExecute(hasTransaction, ex, strSQL)
            End If
        End Try

        Return DT
    End Function


    Private Shared Function Table(ByVal ComTyp As CommandType, ByVal actionSQL As String, ByRef Par() As Microsoft.Data.SqlClient.SqlParameter) As DataTable
        Dim DT As New DataTable

        ' Same unguarded connection access as the timeout overload: the caller must have opened
        ' the connection with Instance first.
        Dim myCommand As Microsoft.Data.SqlClient.SqlCommand = _myConnection.CreateCommand
        myCommand.CommandText = actionSQL
        myCommand.CommandType = ComTyp
        myCommand.CommandTimeout = SQLCommandTimeOut
        Dim hasTransaction As Boolean = False

        If TransactionIsActive Then
            myCommand.Transaction = _myTransaction
            hasTransaction = True
        End If

        For i As Int32 = 0 To Par.Length - 1
            myCommand.Parameters.Add(Par(i))
        Next

        Try
            Dim myReader As New Microsoft.Data.SqlClient.SqlDataAdapter(myCommand)
            myReader.Fill(DT)
            myCommand.Dispose()
            myReader.Dispose()
        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbCrLf & "Befehl: " & IIf(actionSQL = "", "<leer>", actionSQL), ex)
            Else
                ErrorOfExecute(hasTransaction, ex, actionSQL)
            End If
        End Try

        Return DT

    End Function


    ''' <summary>
    ''' Changes the caller's parameter objects in place, so after the call they still hold any
    ''' DBNull values this method set.
    ''' </summary>
    Public Shared Sub ExecuteSQLsp(ByVal pSpSQL As String, ByVal pParameter() As Microsoft.Data.SqlClient.SqlParameter)
        Dim hasTransaction As Boolean = False

        Try
            Dim myCommand As New Microsoft.Data.SqlClient.SqlCommand(pSpSQL, _myConnection)
            myCommand.CommandType = CommandType.StoredProcedure
            myCommand.CommandTimeout = SQLCommandTimeOut

            For Each p As Microsoft.Data.SqlClient.SqlParameter In pParameter
                ' Parameters with Value Nothing skip both conversions and are added as they are.
                If p.Value IsNot Nothing Then
                    If TypeOf p.Value Is Int32 AndAlso p.DbType <> DbType.Boolean Then
                        ' Int32 zero and the strings "" or "NULL" reach the procedure as DBNull.
                        ' Bit parameters from ParBindBit are skipped, so False stays 0.
                        p.Value = IIf(p.Value = 0, DBNull.Value, p.Value)
                    ElseIf TypeOf p.Value Is String Then
                        p.Value = IIf(p.Value = "NULL" Or p.Value = "", DBNull.Value, p.Value)
                    End If
                End If

                myCommand.Parameters.Add(p)
            Next

            If TransactionIsActive Then
                myCommand.Transaction = _myTransaction
                hasTransaction = True
            End If

            myCommand.ExecuteNonQuery()
            myCommand.Dispose()

        Catch ex As Microsoft.Data.SqlClient.SqlException
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbCrLf & "Befehl: " & pSpSQL, ex)
            Else
                ErrorOfExecute(hasTransaction, ex, pSpSQL)
            End If
        End Try


    End Sub


    Public Shared Sub ExecuteSQL(ByVal pActionSQL As String, ByVal pParameter() As Microsoft.Data.SqlClient.SqlParameter)
        Dim hasTransaction As Boolean = False

        Try
            Dim myCommand As New Microsoft.Data.SqlClient.SqlCommand(pActionSQL, _myConnection)
            myCommand.CommandTimeout = SQLCommandTimeOut

            ' Guesses the command type from the text: "usp_Save" becomes StoredProcedure and
            ' "UPDATE t SET a = 1" becomes Text. " FROM " needs a space on each side, so a FROM
            ' right after a line break is not counted.
            If InStr(pActionSQL.ToUpper, " FROM ") = 0 And
                Left(pActionSQL.ToUpper.Trim(), 7) <> "UPDATE " And
                Left(pActionSQL.ToUpper.Trim(), 7) <> "INSERT " And
                Left(pActionSQL.ToUpper.Trim(), 7) <> "DELETE " Then
                myCommand.CommandType = CommandType.StoredProcedure
            Else
                myCommand.CommandType = CommandType.Text
            End If

            For Each p As Microsoft.Data.SqlClient.SqlParameter In pParameter
                ' For text ending in _DEL, Int32 zero stays 0; for all other text it becomes
                ' DBNull. Strings are left unchanged here, unlike in ExecuteSQLsp.
                If Not Right(pActionSQL, 4).Equals("_DEL", StringComparison.CurrentCultureIgnoreCase) AndAlso
                        (TypeOf p.Value Is Int32 And p.DbType <> DbType.Boolean) Then
                    p.Value = IIf(p.Value = 0, DBNull.Value, p.Value)
                End If

                myCommand.Parameters.Add(p)
            Next

            If TransactionIsActive Then
                myCommand.Transaction = _myTransaction
                hasTransaction = True
            End If

            myCommand.ExecuteNonQuery()
            myCommand.Dispose()

        Catch ex As Microsoft.Data.SqlClient.SqlException
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbCrLf & "Befehl: " & pActionSQL, ex)
            Else
                ErrorOfExecute(hasTransaction, ex, pActionSQL)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' The command keeps its default Text type, and cmdTimeOut is used without the 30-second
    ''' minimum. Unlike the parameter overload, this one catches all exceptions.
    ''' </summary>
    Public Shared Sub ExecuteSQL(ByVal strSQL As String, ByVal cmdTimeOut As Int32)
        Dim hasTransaction As Boolean = False
        Try
            Dim myCommand As Microsoft.Data.SqlClient.SqlCommand = _myConnection.CreateCommand()
            myCommand.CommandTimeout = cmdTimeOut
            myCommand.CommandText = strSQL

            If TransactionIsActive Then
                myCommand.Transaction = _myTransaction
                hasTransaction = True
            End If
            myCommand.ExecuteNonQuery()
            myCommand.Dispose()

        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbCrLf & "Befehl: " & strSQL, ex)
            Else
                ErrorOfExecute(hasTransaction, ex, strSQL)
            End If
        End Try

    End Sub

    Public Shared Sub ExecuteSQL(ByVal strSQL As String)
        ' Uses SQLCommandTimeOut, so the timeout is at least 30 seconds.
        ExecuteSQL(strSQL, SQLCommandTimeOut)
    End Sub


    ''' <summary>
    ''' Reads the first column of the first row. No rows or a NULL value give Nothing, and errors
    ''' during the read are swallowed. An active transaction is attached to the command.
    ''' </summary>
    Public Shared Function VarBinaryValue(ByVal pStrSQL As String) As Byte()
        Dim [byVal]() As Byte = Nothing

        Dim CB As New Microsoft.Data.SqlClient.SqlCommand(pStrSQL, _myConnection)
        CB.CommandTimeout = SQLCommandTimeOut
        If TransactionIsActive Then CB.Transaction = _myTransaction
        ' Errors from ExecuteReader itself, such as invalid SQL, are not caught here and do not go
        ' through ErrorOfExecute.
        Using rb As Microsoft.Data.SqlClient.SqlDataReader = CB.ExecuteReader
            rb.Read()
            If rb.HasRows Then
                Try
                    ' GetBytes with a Nothing buffer returns the total length of the value; the
                    ' array is sized to that length and then filled by the second call.
                    ReDim [byVal](Convert.ToInt32(rb.GetBytes(0, 0, Nothing, 0, Integer.MaxValue)) - 1)
                    rb.GetBytes(0, 0, [byVal], 0, [byVal].Length)
                Catch ex As Exception

                End Try
            End If
        End Using

        Return [byVal]
    End Function


    ''' <summary>
    ''' Returns a Boolean boxed as Object; callers test it directly in If statements. An empty list
    ''' gives False, and the Select only passes each name through unchanged.
    ''' </summary>
    Private Shared Function CheckAppName(pAppName As String) As Object
        If ListOfApp.Count = 0 Then
            Return False
        Else
            Return (ListOfApp.Select(Function(ap) ap).Where(Function(ap) ap.Equals(pAppName, StringComparison.CurrentCultureIgnoreCase))).Any
        End If

    End Function

End Class
