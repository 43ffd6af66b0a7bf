' Keeps one SQL Server connection and at most one open transaction, shared by the whole process,
' and runs queries, commands and parameter building through them. Instance must open the
' connection before any query or execute method is called, since those methods create their
' commands on that connection and join the current transaction whenever TransactionIsActive is
' true. BeginTransaction, then Commit or Rollback, bracket a unit of work, and the ParBind helpers
' build typed SqlParameters for callers to pass to Table, DataSet or the ExecuteSQL methods. When
' one of those methods fails, it either rethrows with the statement text, if CheckAppName matches
' the product name, or hands off to ErrorOfExecute. ErrorOfExecute rethrows inside a transaction
' or in a non-interactive process, and otherwise shows the error and ends the process.
Imports System.Windows.Forms
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class C_Data
    ''' <summary>
    ''' Stored exactly as given. Instance applies it only when, after trimming and uppercasing, it
    ''' equals one of the five isolation level names listed there.
    ''' </summary>
    Private Shared _SQLIsolationLevel As String
    ''' <summary>
    ''' Timeout in seconds for every command that is not given one explicitly. It starts at 30.
    ''' </summary>
    Private Shared _cmdTimeOut As Integer = 30
    ''' <summary>
    ''' Set only by Instance, and only when it opens a new connection. While it is still empty,
    ''' DataSet returns an empty DataSet without touching the connection.
    ''' </summary>
    Private Shared _strConnectionString As String = ""
    ''' <summary>
    ''' The single connection that every query and execute method uses. Instance disposes the old
    ''' object before replacing it, and CloseConnection closes it and sets it to Nothing.
    ''' </summary>
    Private Shared _myConnection As SqlConnection = Nothing
    ''' <summary>
    ''' The current transaction, or Nothing. Commit and Rollback both dispose it and set it back to
    ''' Nothing.
    ''' </summary>
    Private Shared _myTransaction As SqlTransaction = Nothing
    ''' <summary>
    ''' Product names for which CheckAppName returns True. For these, database errors are rethrown
    ''' to the caller instead of going to ErrorOfExecute.
    ''' </summary>
    Private Shared ReadOnly ListOfApp As New List(Of String) From {"WinforstPro NG",
                                                                    "ObneZoSN", "ObneZoBB", "ObneZoMV",
                                                                    "WinforstPro NG PHA", "WfpGenResDB",
                                                                    "ObneZoPHA_Actions",
                                                                    "ObneZoJALVEVIA_Lieferschein",
                                                                    "ObneZo_Jaltatra",
                                                                    "WfpBelvatro",
                                                                    "WfpMaplex",
                                                                    "ObneZoHBF"}

    Public Shared Property SQLCommandTimeOut As Integer
        Set(value As Integer)
            ' Values below 30 are ignored, so the shared timeout never drops under 30. Setting 10
            ' leaves it at 30, while setting 120 changes it to 120. The overloads of Table and
            ' ExecuteSQL that take their own timeout do not go through this floor.
            If value >= 30 Then _cmdTimeOut = value
        End Set
        Get
            Return _cmdTimeOut
        End Get
    End Property


    Public Shared Property SQLIsolationLevel As String
        Set(value As String)
            _SQLIsolationLevel = value
        End Set
        Get
            Return _SQLIsolationLevel
        End Get
    End Property

    Public Shared ReadOnly Property GetSqlConnectionString As String
        Get
            Return _strConnectionString
        End Get
    End Property
    Public Shared ReadOnly Property GetSqlServer As String
        Get
            ' ServerVersion can only be read on an open connection, so the state is checked first,
            ' and "" is returned otherwise.
            If ConnOK() Then
                Return _myConnection?.ServerVersion
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the shared field as it is, which may be Nothing or a closed connection.
    ''' </summary>
    Public Shared Function GetSqlConnection() As SqlConnection
        Return _myConnection
    End Function
    ''' <summary>
    ''' Tests the string on its own short-lived connection and leaves the shared one alone.
    ''' timeoutSeconds replaces any Connect Timeout in the string. A malformed string makes the
    ''' builder throw, which ends up in the general Exception branch. SQL errors carry their error
    ''' number in the returned message.
    ''' </summary>
    Public Shared Function CheckConnectString(connectionString As String, Optional timeoutSeconds As Integer = 30) As (Success As Boolean, ErrorMessage As String)
        Try
            Dim builder As New SqlConnectionStringBuilder(connectionString) With {.ConnectTimeout = timeoutSeconds}
            Using connection As New SqlConnection(builder.ConnectionString)
                connection.Open()
                Return (Success:=True, ErrorMessage:="")
            End Using
        Catch SqlException As SqlException
            Return (Success:=False, ErrorMessage:=$"SQL Fehler ({SqlException.Number}): {SqlException.Message}")
        Catch ex As Exception
            Return (Success:=False, ErrorMessage:=$"Fehler : {ex.Message}")
        End Try
    End Function
    Public Shared Function Instance(strConnection As String) As SqlConnection
        ' When a connection is already open, strConnection is ignored and the existing connection
        ' and stored string are kept. If Open fails, the exception is not caught here and goes to
        ' the caller.
        If Not ConnOK() Then
            _strConnectionString = strConnection
            If _myConnection IsNot Nothing Then _myConnection.Dispose()
            _myConnection = New SqlConnection(strConnection)
            _myConnection.Open()
        End If
        ' Runs on every call, even when the connection was already open, and only for the first
        ' listed product name. The check uses the trimmed, uppercased value, but the original text
        ' is sent. For example, " read committed " passes the check and is sent with its spaces.
        ' The single-string call binds to the plain ExecuteSQL overload, so the statement runs as
        ' command text.
        If Application.ProductName = "WinforstPro NG" AndAlso SQLIsolationLevel <> "" AndAlso
           Array.IndexOf({"READ UNCOMMITTED", "READ COMMITTED", "REPEATABLE READ", "SNAPSHOT", "SERIALIZABLE"}, SQLIsolationLevel.Trim.ToUpper) >= 0 Then
            ExecuteSQL("SET TRANSACTION ISOLATION LEVEL " & SQLIsolationLevel)
        End If
        ' Returns Nothing instead of a connection that is not open.
        Return IIf(ConnOK(), _myConnection, Nothing)
    End Function
    Public Shared Function ConnOK() As Boolean
        Return _myConnection IsNot Nothing AndAlso _myConnection.State = ConnectionState.Open
    End Function

    ''' <summary>
    ''' Does nothing unless the connection is open, so a closed connection object is left in the
    ''' field. ClearAllPools empties every pool, so the physical connection is released as well.
    ''' </summary>
    Public Shared Sub CloseConnection()
        If ConnOK() Then
            _myConnection.Close()
            SqlConnection.ClearAllPools()
            _myConnection = Nothing
        End If
    End Sub

    'Transactions
    Public Shared Function BeginTransaction() As Boolean
        ' Reports failure as False instead of throwing, after a half-second pause. This happens,
        ' for example, when the connection is Nothing or closed, or when a transaction is already
        ' pending, because SqlConnection allows only one local transaction at a time.
        Dim returnValue As Boolean = False
        Try
            _myTransaction = _myConnection.BeginTransaction()
            returnValue = True
        Catch ex As Exception
            Threading.Thread.Sleep(500)
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Returns False after a half-second pause if Commit throws. Either way, the Finally block
    ''' disposes and clears the transaction, so TransactionIsActive is False afterwards and the
    ''' caller cannot roll back a failed commit.
    ''' </summary>
    Public Shared Function Commit() As Boolean
        Dim returnValue As Boolean = False
        Try
            _myTransaction.Commit()
            returnValue = True
        Catch ex As Exception
            Threading.Thread.Sleep(500)
        Finally
            _myTransaction.Dispose()
            _myTransaction = Nothing
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Does nothing when no transaction exists. If Rollback itself throws, the exception reaches
    ''' the caller, but the transaction is still disposed and cleared.
    ''' </summary>
    Public Shared Sub Rollback()
        If _myTransaction IsNot Nothing Then
            Try
                _myTransaction.Rollback()
            Finally
                _myTransaction.Dispose()
                _myTransaction = Nothing
            End Try
        End If
    End Sub
    Public Shared ReadOnly Property TransactionIsActive As Boolean
        Get
            ' SqlTransaction.Connection becomes Nothing once the transaction has been committed or
            ' rolled back, including when the server ends it. Such a transaction counts as
            ' inactive even though the field still holds it.
            Return Not IsNothing(_myTransaction) AndAlso Not IsNothing(_myTransaction.Connection)
        End Get
    End Property
    Private Shared Sub ErrorOfExecute(TransAct As Boolean, ByRef ex As Exception, strSQL As String)
        ' Inside a transaction, only the message is rethrown, as a new Exception, so the caller
        ' can still roll back. The original exception and its stack trace are not passed on.
        If TransAct Then
            Throw New Exception(ex.Message)
        End If
        Dim errMsg As String = String.Format("Sql-Error:{0}{1}{0}{0}SQL-Statment: {0}{2}{0}{0}StackTrace:", ControlChars.NewLine, ex.Message, strSQL)
        ' The current stack is split into one line per frame. Only frames whose text contains one
        ' of these names are appended, so the dialog lists just those frames. Any frame caught by
        ' the longer names also contains "OBNEZO", which is tested first.
        Dim Stacktrace() As String = Split(Environment.StackTrace, vbNewLine)
        For i As Integer = LBound(Stacktrace) To UBound(Stacktrace)
            If InStr(Stacktrace(i).ToUpper, "OBNEZO".ToUpper) <> 0 Or
               InStr(Stacktrace(i).ToUpper, "ObneZoSN".ToUpper) <> 0 Or
               InStr(Stacktrace(i).ToUpper, "ObneZoBB".ToUpper) <> 0 Or
               InStr(Stacktrace(i).ToUpper, "ObneZoMV".ToUpper) <> 0 Or
               InStr(Stacktrace(i).ToUpper, "WfpGenResDB".ToUpper) <> 0 Then
                errMsg &= ControlChars.NewLine & Stacktrace(i)
            End If
        Next
        Try
            ' Closes any splash form before the dialog is shown. A failure here is swallowed so
            ' that it cannot replace the SQL error being reported.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        Catch ex1 As Exception
        End Try
        ' A process without a user interface gets an exception that wraps the original. An
        ' interactive one shows the dialog and is then killed, so control never returns to the
        ' method that failed.
        If Not Environment.UserInteractive Then
            Throw New Exception("SQL Error in C_Data" & vbNewLine & ex.Message & vbNewLine & "Befehl: " & strSQL, ex)
        Else
            XtraMessageBox.Show(errMsg, "Fehlermeldung", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Process.GetCurrentProcess.Kill()
        End If
    End Sub
#Region "SQL Parameter"
    ''' <summary>
    ''' Nothing and values whose text is "" give Nothing. Numeric values go through CInt, which
    ''' rounds half to even, so "2.5" gives 2. Non-numeric values reach the end without a Return,
    ''' which gives Nothing, the function's default.
    ''' </summary>
    Private Shared Function parInt(pValue As Object) As Integer?
        If pValue Is Nothing Then
            Return Nothing
        ElseIf pValue.ToString = "" Then
            Return Nothing
        ElseIf IsNumeric(pValue) Then
            Return CInt(pValue)
        End If
    End Function
    ''' <summary>
    ''' Same rules as parInt, converting with CLng to a Long.
    ''' </summary>
    Private Shared Function parLong(pValue As Object) As Long?
        If pValue Is Nothing Then
            Return Nothing
        ElseIf pValue.ToString = "" Then
            Return Nothing
        ElseIf IsNumeric(pValue) Then
            Return CLng(pValue)
        End If
    End Function
    Public Shared Function ParBindInt32(nameOfPar As String, ID As Object) As SqlParameter
        Dim iID As Integer? = parInt(ID)
        ' A missing or blank ID becomes DBNull. Any other value is sent as an Int.
        Dim par As New SqlParameter(nameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, If(iID.HasValue, CObj(iID.Value), DBNull.Value))
        Return par
    End Function
    Public Shared Function ParBindLong(nameOfPar As String, ID As Object) As SqlParameter
        'workaraund (problem with bigint)
        Dim iID As Long? = parLong(ID)
        Return New SqlParameter(nameOfPar, SqlDbType.BigInt, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, iID)
    End Function
    Public Shared Function ParBindSmallInt32(nameOfPar As String, ID As Object) As SqlParameter
        Dim iID As Integer? = parInt(ID)
        Dim par As New SqlParameter(nameOfPar, SqlDbType.SmallInt, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, iID)
        Return par
    End Function
    ''' <summary>
    ''' Nothing, blank and "0" all give 0 rather than DBNull, because VB's Trim returns "" for
    ''' Nothing. Any other text goes through CInt, which throws if the text is not numeric.
    ''' </summary>
    Public Shared Function ParBindID(nameOfPar As String, _ID As String) As SqlParameter
        Dim ID As Integer
        If Trim(_ID) = "" Or Trim(_ID) = "0" Then
            ID = 0
        Else
            ID = CInt(_ID)
        End If
        Dim par As New SqlParameter(nameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, ID)
        Return par
    End Function
    Public Shared Function ParBindVarBinary(nameOfPar As String, value As Object) As SqlParameter
        ' The value is handled in one of three ways. A non-empty string naming an existing file
        ' sends that file's bytes. A Byte() is sent unchanged. Anything else, including Nothing,
        ' DBNull and strings that do not name a file, is sent as DBNull.
        If Not value Is Nothing AndAlso value.GetType.Name = "String" AndAlso value <> "" AndAlso IO.File.Exists(value) Then
            Dim fs As New IO.FileStream(value, IO.FileMode.Open, IO.FileAccess.Read)
            ' The buffer is exactly the length of the file, and ReadExactly fills all of it or
            ' throws.
            Dim Data(CInt(fs.Length) - 1) As Byte
            fs.ReadExactly(Data, 0, fs.Length)
            fs.Close()
            Dim par As New SqlParameter(nameOfPar, SqlDbType.VarBinary, Data.Length, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, Data)
            Return par
        ElseIf value Is Nothing OrElse IsDBNull(value) OrElse value.GetType.Name <> "Byte[]" Then
            Dim par As New SqlParameter(nameOfPar, SqlDbType.VarBinary, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, DBNull.Value)
            Return par
        Else
            Dim par As New SqlParameter(nameOfPar, SqlDbType.VarBinary, value.Length, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, value)
            Return par
        End If
    End Function
    Public Shared Function ParBindBit(nameOfPar As String, value As Boolean) As SqlParameter
        Dim par As New SqlParameter(nameOfPar, SqlDbType.Bit)
        ' The Boolean is sent as 1 for True and 0 for False.
        par.Value = IIf(value, 1, 0)
        Return par
    End Function
    Public Shared Function ParBindNVarCh(nameOfPar As String, Lenght As Integer, value As String) As SqlParameter
        Dim par As New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, value)
        Return par
    End Function
    Public Shared Function ParBindNVarCh(nameOfPar As String, Lenght As Integer, value As String, nullAble As Boolean) As SqlParameter
        ' With nullAble, both "" and Nothing become DBNull, since VB's = treats Nothing as equal
        ' to "". Without nullAble, the value is sent unchanged.
        If value = "" AndAlso nullAble Then
            Dim par As New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, DBNull.Value)
            Return par
        Else
            Dim par As New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
            Return par
        End If
    End Function
    ''' <summary>
    ''' Precision is used both as the parameter's size and as its precision. "" becomes DBNull.
    ''' Other text goes through CDec, which reads it by the current culture, so a locale with a
    ''' decimal comma turns "1,5" into 1.5. Non-numeric text throws.
    ''' </summary>
    Public Shared Function ParBindDec(nameOfPar As String, Precision As Integer, Scale As Integer, _value As String) As SqlParameter
        Dim value As Decimal?
        If _value = "" Then value = Nothing Else value = CDec(_value)
        Dim par As New SqlParameter(nameOfPar, SqlDbType.Decimal, Precision, ParameterDirection.Input, True, Precision, Scale, nameOfPar, Data.DataRowVersion.Current, If(value.HasValue, CObj(value.Value), CObj(DBNull.Value)))
        Return par
    End Function
    Public Shared Function ParBindDate(nameOfPar As String, value As DateTime?) As SqlParameter
        ' SqlDbType.Date carries only the date, so any time of day is dropped when the value is
        ' sent.
        Dim par As New SqlParameter(nameOfPar, SqlDbType.Date, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, If(value.HasValue, CObj(value.Value), CObj(DBNull.Value)))
        Return par
    End Function
    Public Shared Function ParBindDateTime(nameOfPar As String, value As DateTime?) As SqlParameter
        ' Nothing and DateTime.MinValue are treated as "no date" and sent as DBNull.
        Dim par As New SqlParameter(nameOfPar, SqlDbType.DateTime, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, Data.DataRowVersion.Current, If(DateTime.MinValue = value.GetValueOrDefault(), DBNull.Value, value))
        Return par
    End Function
#End Region
    ''' <summary>
    ''' Given a name and parameters, the DataSet overload runs a stored procedure. Given SQL alone,
    ''' it runs command text.
    ''' </summary>
    Public Shared Function DataSet(pSP As String, pSqlPar As SqlParameter()) As DataSet
        Return DataSet(CommandType.StoredProcedure, pSP, pSqlPar)
    End Function

    Public Shared Function DataSet(pStrSQL As String) As DataSet
        Return DataSet(CommandType.Text, pStrSQL, Array.Empty(Of SqlParameter))
    End Function

    Private Shared Function DataSet(pCommandType As CommandType, pActionSQL As String, pSqlPar As SqlParameter()) As DataSet
        Dim Ds As New DataSet
        If _strConnectionString = "" Then Return Ds
        Dim wrInTransAction As Boolean = False
        Try
            ' The command is created on the shared connection. If Instance has not run,
            ' _myConnection is Nothing and the call fails here, inside the Try.
            Using objCmd As SqlCommand = _myConnection.CreateCommand
                objCmd.CommandText = pActionSQL
                objCmd.CommandType = pCommandType
                objCmd.CommandTimeout = SQLCommandTimeOut
                ' SqlClient rejects a command on a connection with a pending local transaction
                ' unless the command names that transaction. This is why every method in this
                ' class attaches the transaction before running.
                If TransactionIsActive Then
                    objCmd.Transaction = _myTransaction
                    wrInTransAction = True
                End If
                ' A SqlParameter can belong to only one parameter collection, so callers need new
                ' parameter objects for every call.
                For i As Integer = 0 To pSqlPar.Length - 1
                    objCmd.Parameters.Add(pSqlPar(i))
                Next i
                Using dataAdapter As New SqlDataAdapter(objCmd)
                    dataAdapter.Fill(Ds)
                End Using
            End Using
        Catch ex As Exception
            ' Listed products get the error rethrown with the statement text, and "<leer>" stands
            ' in when the statement is empty. Every other product goes through ErrorOfExecute.
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbNewLine & "Befehl: " & IIf(pActionSQL = "", "<leer>", pActionSQL), ex)
            Else
                ErrorOfExecute(wrInTransAction, ex, pActionSQL)
            End If
        End Try
        Return Ds
    End Function

    Public Shared Function Table(NameOfStoredProc As String, ParamArray Par() As SqlParameter) As DataTable
        ' After trimming, text that starts with "SELECT " (in any case) runs as command text, and
        ' everything else runs as a stored procedure name. So "  select a from T" runs as text,
        ' while "WITH x AS (...) SELECT ..." is treated as a procedure name.
        If Left(Trim(NameOfStoredProc), 7).Equals("SELECT ", StringComparison.CurrentCultureIgnoreCase) Then
            Return Table(CommandType.Text, NameOfStoredProc, Par)
        Else
            Return Table(CommandType.StoredProcedure, NameOfStoredProc, Par)
        End If
    End Function
    ''' <summary>A procedure (or SELECT) with one parameter.</summary>
    Public Shared Function Table(NameOfStoredProc As String, Par As SqlParameter) As DataTable
        ' Wraps the one parameter in an array and routes it through the SELECT check above.
        Return Table(NameOfStoredProc, New SqlParameter() {Par})
    End Function
    Public Shared Function Table(strSQL As String) As DataTable
        Return Table(CommandType.Text, strSQL, Array.Empty(Of SqlParameter))
    End Function
    ''' <summary>
    ''' Runs text with the caller's own timeout, which is not raised to 30, and takes no parameters.
    ''' </summary>
    Public Shared Function Table(strSQL As String, cmdTimeOut As Integer) As DataTable
        Dim Dt As New DataTable
        Dim wrInTransAction As Boolean = False
        Try
            Using objCmd As SqlCommand = _myConnection.CreateCommand
                objCmd.CommandText = strSQL
                objCmd.CommandType = CommandType.Text
                objCmd.CommandTimeout = cmdTimeOut
                If TransactionIsActive Then
                    objCmd.Transaction = _myTransaction
                    wrInTransAction = True
                End If
                Using dataAdapter As New SqlDataAdapter(objCmd)
                    dataAdapter.Fill(Dt)
                End Using
            End Using
        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbNewLine & "Befehl: " & strSQL, ex)
            Else
                ErrorOfExecute(wrInTransAction, ex, strSQL)
            End If
        End Try
        Return Dt
    End Function
    ''' <summary>
    ''' Shared implementation for the Table overloads. It mirrors DataSet, but fills a single
    ''' DataTable and has no empty-connection-string check.
    ''' </summary>
    Private Shared Function Table(ComTyp As CommandType, actionSQL As String, ByRef Par() As SqlParameter) As DataTable
        Dim Dt As New DataTable
        Dim wrInTransAction As Boolean = False
        Try
            Using objCmd As SqlCommand = _myConnection.CreateCommand
                objCmd.CommandText = actionSQL
                objCmd.CommandType = ComTyp
                objCmd.CommandTimeout = SQLCommandTimeOut
                If TransactionIsActive Then
                    objCmd.Transaction = _myTransaction
                    wrInTransAction = True
                End If
                For i As Integer = 0 To Par.Length - 1
                    objCmd.Parameters.Add(Par(i))
                Next i
                Using dataAdapter As New SqlDataAdapter(objCmd)
                    dataAdapter.Fill(Dt)
                End Using
            End Using
        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbNewLine & "Befehl: " & IIf(actionSQL = "", "<leer>", actionSQL), ex)
            Else
                ErrorOfExecute(wrInTransAction, ex, actionSQL)
            End If
        End Try
        Return Dt
    End Function

#Region "ExecuteSQL"

    Public Shared Sub ExecuteSQLsp(pSpSQL As String, ParamArray pParameter() As SqlParameter)
        Dim wrInTransAction As Boolean = False
        Try
            ' Always runs pSpSQL as a stored procedure, unlike ExecuteSQL, which guesses the
            ' command type from the text.
            Dim Cmd As New SqlCommand(pSpSQL, _myConnection)
            Cmd.CommandTimeout = SQLCommandTimeOut
            Cmd.CommandType = CommandType.StoredProcedure
            For Each par As SqlParameter In pParameter
                ' Integer 0 (but for bit parameters), and the strings "" and "NULL", are sent as
                ' DBNull. The caller's parameter objects are changed in place.
                If par.Value IsNot Nothing Then
                    If TypeOf par.Value Is Integer AndAlso par.DbType <> DbType.Boolean Then
                        par.Value = IIf(par.Value = 0, DBNull.Value, par.Value)
                    ElseIf TypeOf par.Value Is String Then
                        par.Value = IIf(par.Value = "NULL" Or par.Value = "", DBNull.Value, par.Value)
                    End If
                End If
                Cmd.Parameters.Add(par)
            Next
            If TransactionIsActive Then
                Cmd.Transaction = _myTransaction
                wrInTransAction = True
            End If
            ' Only SqlException is caught. Any other exception, such as one caused by a missing
            ' connection, reaches the caller unchanged.
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
        Catch ex As SqlException
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbNewLine & "Befehl: " & pSpSQL, ex)
            Else
                ErrorOfExecute(wrInTransAction, ex, pSpSQL)
            End If
        End Try
    End Sub

    Public Shared Sub ExecuteSQL(pActionSQL As String, ParamArray pParameter() As SqlParameter)
        Dim wrInTransAction As Boolean = False
        Try
            Using Cmd As New SqlCommand(pActionSQL, _myConnection) With {
                    .CommandTimeout = SQLCommandTimeOut}
                ' Text that contains " FROM " anywhere, or starts with UPDATE, INSERT or DELETE
                ' followed by a space, runs as command text, and anything else runs as a stored
                ' procedure. For example, "UPDATE T SET a=1" runs as text, "usp_Load" runs as a
                ' procedure, and "TRUNCATE TABLE T" is also treated as a procedure name.
                If InStr(pActionSQL.ToUpper, " FROM ") <> 0 Or Left(pActionSQL.ToUpper.Trim, 7) = "UPDATE " Or Left(pActionSQL.ToUpper.Trim, 7) = "INSERT " Or Left(pActionSQL.ToUpper.Trim, 7) = "DELETE " Then
                    Cmd.CommandType = CommandType.Text
                Else
                    Cmd.CommandType = CommandType.StoredProcedure
                End If
                For Each par As SqlParameter In pParameter
                    ' For commands not ending in "_DEL", an Integer parameter of 0 that is not a
                    ' bit parameter is changed to DBNull in the caller's object. So @ID = 0 is
                    ' sent as NULL to "X_UPD" but as 0 to "X_DEL".
                    If Not Right(pActionSQL, 4).Equals("_DEL", StringComparison.CurrentCultureIgnoreCase) Then
                        If TypeOf par.Value Is Integer And par.DbType <> DbType.Boolean Then
                            par.Value = IIf(par.Value = 0, DBNull.Value, par.Value)
                        End If
                    End If
                    Cmd.Parameters.Add(par)
                Next
                If TransactionIsActive Then
                    Cmd.Transaction = _myTransaction
                    wrInTransAction = True
                End If
                Cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqlException
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbNewLine & "Befehl: " & pActionSQL, ex)
            Else
                ErrorOfExecute(wrInTransAction, ex, pActionSQL)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Uses the default command type, which is Text, and the caller's timeout with no 30-second
    ''' floor.
    ''' </summary>
    Public Shared Sub ExecuteSQL(strSQL As String, cmdTimeOut As Integer)
        Dim wrInTransAction As Boolean = False
        Try
            Using objCommand As SqlCommand = _myConnection.CreateCommand
                objCommand.CommandTimeout = cmdTimeOut
                objCommand.CommandText = strSQL
                If TransactionIsActive Then
                    objCommand.Transaction = _myTransaction
                    wrInTransAction = True
                End If
                objCommand.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message & vbNewLine & "Befehl: " & strSQL, ex)
            Else
                ErrorOfExecute(wrInTransAction, ex, strSQL)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Calls that pass only one string bind to this overload rather than the ParamArray one, so
    ''' they run as plain text with no guessing of the command type.
    ''' </summary>
    Public Shared Sub ExecuteSQL(strSQL As String)
        ExecuteSQL(strSQL, SQLCommandTimeOut)
    End Sub

#End Region

#Region "Binary File"

    ''' <summary>
    ''' Reads the first column of the first row as bytes and returns Nothing when there is no row.
    ''' Errors while opening the reader are not handled here and go to the caller.
    ''' </summary>
    Public Shared Function VarBinaryValue(pStrSQL As String) As Byte()
        Dim b As Byte() = Nothing
        Dim Cmd As New SqlCommand(pStrSQL, _myConnection)
        Cmd.CommandTimeout = SQLCommandTimeOut
        If TransactionIsActive Then Cmd.Transaction = _myTransaction
        Using dr As SqlDataReader = Cmd.ExecuteReader
            dr.Read()
            If dr.HasRows Then
                Try
                    ' Calling GetBytes with no buffer returns the total length. Since ReDim takes
                    ' an upper bound, 1 is subtracted: a 5-byte value gives size 4 and an array of
                    ' 5 elements. A NULL column throws before ReDim, the exception is swallowed,
                    ' and b stays Nothing.
                    Dim size As Integer = Convert.ToInt32(dr.GetBytes(0, 0, Nothing, 0, Integer.MaxValue)) - 1
                    ReDim b(size)
                    dr.GetBytes(0, 0, b, 0, b.Length)
                Catch ex As Exception
                End Try
            End If
        End Using
        Return b
    End Function

#End Region

    ''' <summary>
    ''' Returns True when errors should be rethrown to the caller instead of being handled by
    ''' ErrorOfExecute.
    ''' </summary>
    Private Shared Function CheckAppName(pAppName As String)
        If ListOfApp.Count = 0 Then
            Return False
        End If
        ' The match is case-insensitive and exact. Besides the listed names, any name containing
        ' "ObneZo_LogistikActions" also counts as a match.
        Dim result = ListOfApp.Select(Function(x) x).Where(Function(value) value.Equals(pAppName, StringComparison.CurrentCultureIgnoreCase)).Any()
        If Not result AndAlso pAppName.ToLower.Contains("ObneZo_LogistikActions".ToLower) Then
            Return True
        End If
        Return result
    End Function

End Class
