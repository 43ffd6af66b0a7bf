' Keeps one process-wide SQL Server connection and an optional transaction in shared fields, and
' runs queries and commands over them. Callers open the connection with Instance, may wrap work in
' BeginTransaction with Commit or Rollback, build typed input parameters with the ParBind
' functions, and then call Table, DataSet, VarBinaryValue, ExecuteSQL or ExecuteSQLsp. Each of
' those methods attaches the active transaction and the shared timeout by itself. On a failure in
' the Table, DataSet and ExecuteSQL families, applications named in ListOfApp get an exception
' that carries the SQL text. Other applications get an exception inside a transaction, or else a
' message box followed by the end of the process.
Imports System.Data.SqlClient
Imports System.IO.Path

Public Class C_Data

    ''' <summary>
    ''' Name of the isolation level set for the session when Instance opens the connection. It is
    ''' read only for one product name, and only if it is set before Instance is called.
    ''' </summary>
    Private Shared _SQLIsolationLevel As String
    ''' <summary>
    ''' Stored only by Instance when it opens a new connection. While it is still unset, Table and
    ''' DataSet return empty results without querying.
    ''' </summary>
    Private Shared _ConnectionString As String
    ''' <summary>
    ''' Default timeout in seconds for every command built here, except the overloads that take
    ''' their own timeout.
    ''' </summary>
    Private Shared _SqlCommandTimeOut As Integer = 30
    ''' <summary>
    ''' The one connection that every query here uses. It is replaced only when it is missing or not
    ''' open, and it is set back to Nothing by CloseConnection.
    ''' </summary>
    Private Shared _mySqlConnection As SqlConnection = Nothing
    ''' <summary>
    ''' Set by BeginTransaction and never cleared, so TransactionIsActive decides whether it still
    ''' applies.
    ''' </summary>
    Private Shared _mySqlTransaction As SqlTransaction = Nothing

    ''' <summary>
    ''' Product names, compared without regard to case by CheckAppName, whose errors are thrown back
    ''' to the caller instead of ending the process.
    ''' </summary>
    Private Shared ReadOnly ListOfApp As New List(Of String) From {
        "WinforstPro NG", "ObneZoSN", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB",
        "ObneZoPHA_Actions", "ObneZoJALVEVIA_Lieferschein",
        "ObneZo_Jaltatra", "WfpMaplex", "ObneZoHBF"
    }

    Public Shared Property SQLCommandTimeOut() As Integer
        Get
            Return _SqlCommandTimeOut
        End Get
        Set(value As Integer)
            ' Values below 30 are ignored, so setting 10 leaves the previous value, which is 30 at
            ' start.
            If value >= 30 Then
                _SqlCommandTimeOut = value
            End If

        End Set
    End Property
    Public Shared Property SQLIsolationLevel() As String
        Get
            Return _SQLIsolationLevel
        End Get
        Set(value As String)
            _SQLIsolationLevel = value
        End Set
    End Property

    Public Shared ReadOnly Property GetSqlConnectionString() As String
        Get
            Return _ConnectionString
        End Get
    End Property

    Public Shared Function GetSqlConnection() As SqlConnection
        Return _mySqlConnection
    End Function

    Public Shared Function Instance(pStrConnection As String) As SqlConnection
        ' An already open connection is reused as it is, and a different connection string passed
        ' later is ignored.
        If Not ConnOK() Then
            _ConnectionString = pStrConnection
            _mySqlConnection = New SqlConnection(pStrConnection)
            _mySqlConnection.Open()

            'New!!!!! Values have to be supported for:
            'SET TRANSACTION ISOLATION LEVEL { READ COMMITTED | READ UNCOMMITTED | REPEATABLE READ | SNAPSHOT | SERIALIZABLE }
            'SNAPSHOT ISOLATION LEVEL ON;
            If Application.ProductName = "WinforstPro NG PHA" Or Application.ProductName = "ObneZoPHA_Actions" Then
                ' Runs on the connection just opened, so the isolation level applies to this
                ' session, including any transactions begun later.
                ExecuteSQL("SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED")
            End If
            If Application.ProductName = "WinforstPro NG" Then
                ' Surrounding spaces and case are normalised, so " snapshot " becomes "SNAPSHOT".
                ' Any value outside the five names is ignored, and the server default stays in
                ' force.
                If SQLIsolationLevel <> "" Then
                    Dim mLevel As String = SQLIsolationLevel.Trim.ToUpper
                    If {"READ COMMITTED", "READ UNCOMMITTED", "REPEATABLE READ", "SNAPSHOT", "SERIALIZABLE"}.Contains(mLevel) Then
                        ExecuteSQL("SET TRANSACTION ISOLATION LEVEL " & mLevel)
                    End If
                End If
            End If
        End If
        ' Returns Nothing only if Open left the connection in a state other than Open.
        Return IIf(ConnOK, _mySqlConnection, Nothing)

    End Function
    Public Shared Function ConnOK() As Boolean
        Return (Not _mySqlConnection Is Nothing) AndAlso (_mySqlConnection.State = ConnectionState.Open)
    End Function

    Public Shared Sub CloseConnection()
        If ConnOK() Then
            _mySqlConnection.Close()
            ' Clears every connection pool of the process, so the next Instance opens a new
            ' physical connection instead of taking one from a pool.
            SqlConnection.ClearAllPools()
            _mySqlConnection = Nothing
        End If
    End Sub

#Region "Transaktion"

    Public Shared Sub BeginTransaction()
        ' Requires a prior successful Instance, because the transaction is started on the shared
        ' connection. Every later command picks it up through TransactionIsActive.
        _mySqlTransaction = _mySqlConnection.BeginTransaction
    End Sub
    Public Shared Sub Rollback()
        _mySqlTransaction.Rollback()
    End Sub

    Public Shared Sub Commit()
        _mySqlTransaction.Commit()
    End Sub

    Public Shared ReadOnly Property TransactionIsActive() As Boolean
        Get
            ' After Commit or Rollback the transaction's Connection becomes Nothing, so this
            ' returns False and later commands run without a transaction, even though the field
            ' still holds the old object.
            Return Not IsNothing(_mySqlTransaction) AndAlso Not IsNothing(_mySqlTransaction.Connection)
        End Get
    End Property

    ''' <summary>
    ''' Inside a transaction the error is thrown again with only its message, so the caller can roll
    ''' back. Outside a transaction this method never returns, because it ends the process.
    ''' </summary>
    Private Shared Sub ErrorOfExecute(pTransAct As Boolean, ByRef pExByRef As Exception, pStrSQL As String)
        If pTransAct Then
            Throw New Exception(pExByRef.Message)
        Else
            Dim mString As String = String.Format("Sql-Error:  {0}{1}{0}{0}SQL-Statment: {0}{2}{0}{0}StackTrace:",
                                          vbNewLine, pExByRef.Message, pStrSQL)
            ' Only the stack lines that contain one of the listed name fragments, compared without
            ' regard to case, are added to the message.
            Dim mLines() As String = Split(Environment.StackTrace, vbNewLine)
            For i As Integer = LBound(mLines) To UBound(mLines)
                If InStr(mLines(i).ToUpper, "OBNEZO".ToUpper) <> 0 Or
                  InStr(mLines(i).ToUpper, "ObneZoSN".ToUpper) <> 0 Or
                  InStr(mLines(i).ToUpper, "ObneZoBB".ToUpper) <> 0 Or
                  InStr(mLines(i).ToUpper, "ObneZoMV".ToUpper) <> 0 Or
                  InStr(mLines(i).ToUpper, "WfpGenResDB".ToUpper) <> 0 Then
                    mString = mString & vbNewLine & mLines(i)
                End If
            Next
            Try
                ' Any open splash screen is closed first, so it does not cover the message box. A
                ' failure here is ignored because there may be no splash screen.
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
            Catch ex1 As Exception
            End Try
            Global.DevExpress.XtraEditors.XtraMessageBox.Show(mString, "Fehlermeldung", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Process.GetCurrentProcess.Kill()

        End If

    End Sub
#End Region

#Region "SQLParamater BindProcedures"
    Private Shared Function parInt(pValue As Object) As Integer?
        If pValue Is Nothing Then Return Nothing
        If IsDBNull(pValue) Then Return Nothing
        If pValue.ToString = "" Then Return Nothing
        ' A non-numeric value such as "abc" reaches the end of the function and returns Nothing.
        ' CInt rounds, so "4.6" gives 5.
        If IsNumeric(pValue) Then Return CInt(pValue)
    End Function

    Public Shared Function ParBindInt32(pNameOfPar As String, pIdObject As Object) As SqlParameter

        Dim myIdInt32 As Integer? = parInt(pIdObject)
        ' A missing, blank or non-numeric value is sent as DBNull.
        Dim Id As New SqlParameter(pNameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, If(myIdInt32.HasValue, CObj(myIdInt32.Value), DBNull.Value))

        Return Id

    End Function
    Public Shared Function ParBindSmallInt32(pNameOfPar As String, pIdObject As Object) As SqlParameter

        Dim myIdInt32 As Integer? = parInt(pIdObject)
        Dim Id As New SqlParameter(pNameOfPar, SqlDbType.SmallInt, 10, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, myIdInt32)

        Return Id

    End Function
    ''' <summary>
    ''' A blank value or "0" gives 0, and so does a plain number 0. ExecuteSQL and ExecuteSQLsp
    ''' later turn that 0 into NULL, except ExecuteSQL with a command name ending in "_DEL".
    ''' </summary>
    Public Shared Function ParBindID(pNameOfPar As String, pId As String) As SqlParameter
        Dim myId As Int32
        If Trim(pId) = "" Or Trim(pId) = "0" Then
            myId = Nothing
        Else
            myId = pId
        End If

        Dim RowId As New SqlParameter(pNameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, myId)

        Return RowId

    End Function
    Public Shared Function ParBindVarBinary(pNameOfPar As String, pValueObject As Object) As SqlParameter
        ' A string that names an existing file is taken as a path, and the whole file is read and
        ' sent as the bytes.
        If pValueObject IsNot Nothing AndAlso pValueObject.GetType.Name = "String" AndAlso pValueObject <> "" AndAlso System.IO.File.Exists(pValueObject) Then
            'Dateiname statt byteArray übergeben, es wird daher ein byteArray erstellt
            Dim fstr As New System.IO.FileStream(pValueObject, IO.FileMode.Open, IO.FileAccess.Read)
            Dim myFileData(CInt(fstr.Length) - 1) As Byte
            fstr.Read(myFileData, 0, fstr.Length)
            fstr.Close()
            Return New SqlParameter(pNameOfPar, SqlDbType.VarBinary, myFileData.Length, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, myFileData)
        ElseIf pValueObject Is Nothing OrElse IsDBNull(pValueObject) OrElse pValueObject.GetType.Name <> "Byte[]" Then
            Return New SqlParameter(pNameOfPar, SqlDbType.VarBinary, 0, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, DBNull.Value)
        Else
            Return New SqlParameter(pNameOfPar, SqlDbType.VarBinary, CInt(pValueObject.Length), ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, pValueObject)
        End If
    End Function

    Public Shared Function ParBindBit(pNameOfPar As String, pValueBool As Boolean) As SqlParameter

        Dim varBit As New SqlParameter(pNameOfPar, SqlDbType.Bit)
        ' True is sent as 1 and False as 0.
        varBit.Value = IIf(pValueBool, 1, 0)
        Return varBit

    End Function
    Public Shared Function ParBindNVarCh(pNameOfPar As String, pLenght As Int32, pValue As String) As SqlParameter

        Dim NVarChar As New SqlParameter(pNameOfPar, SqlDbType.NVarChar, pLenght, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, pValue)
        Return NVarChar

    End Function
    Public Shared Function ParBindNVarCh(pNameOfPar As String, pLenght As Int32, pValue As String, pNullable As Boolean) As SqlParameter

        ' In Visual Basic a Nothing string also equals "", so Nothing becomes DBNull as well when
        ' pNullable is True. With pNullable False an empty string is sent as it is.
        If pValue = "" AndAlso pNullable Then
            Dim NVarChar As New SqlParameter(pNameOfPar, SqlDbType.NVarChar, pLenght, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, DBNull.Value)
            Return NVarChar
        Else
            Dim NVarChar As New SqlParameter(pNameOfPar, SqlDbType.NVarChar, pLenght, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, pValue)
            Return NVarChar
        End If

    End Function


    Public Shared Function ParBindDec(pNameOfPar As String, pPrecision As Int32, pScale As Int32, pValue As String) As SqlParameter
        Dim myDblValue As Decimal?
        ' An empty string gives no value. Any other string is converted to Decimal by Visual
        ' Basic's implicit conversion, and text that is not numeric throws.
        If pValue = "" Then
            myDblValue = Nothing
        Else
            myDblValue = pValue
        End If
        Dim varDec As New SqlParameter(pNameOfPar, SqlDbType.Decimal, pPrecision, ParameterDirection.Input, True, pPrecision, pScale, pNameOfPar, DataRowVersion.Current, myDblValue)

        Return varDec

    End Function

    Public Shared Function ParBindDate(pNameOfPar As String, pValueDate As DateTime?) As SqlParameter

        Dim varDate As New SqlParameter(pNameOfPar, SqlDbType.Date, 0, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, pValueDate)
        Return varDate

    End Function
    Public Shared Function ParBindDateTime(pNameOfPar As String, pValueDateTime As DateTime?) As SqlParameter
        ' A missing date is sent explicitly as DBNull.
        Dim varDateTime As New SqlParameter(pNameOfPar, SqlDbType.DateTime, 0, ParameterDirection.Input, True, 0, 0, pNameOfPar, DataRowVersion.Current, If(pValueDateTime Is Nothing, DBNull.Value, pValueDateTime))
        Return varDateTime
    End Function
#End Region

#Region "ReadTABLE/VIEW"
    Public Shared Function Table(pNameOfStoredProc As String, ByRef pSqlPar() As SqlParameter) As DataTable
        ' Only text that begins with "SELECT " after trimming, in any case, is run as SQL text.
        ' For example "  select * from t" is text, while "SELECT*FROM t" or any other name is run
        ' as a stored procedure.
        If Left(Trim(pNameOfStoredProc), 7).ToUpper = "SELECT " Then
            Return Table(CommandType.Text, pNameOfStoredProc, pSqlPar)
        Else
            Return Table(CommandType.StoredProcedure, pNameOfStoredProc, pSqlPar)
        End If

    End Function
    Public Shared Function Table(pStrSQL As String) As DataTable
        Return Table(CommandType.Text, pStrSQL, {})
    End Function
    ''' <summary>
    ''' Uses the given timeout as it is, without the minimum of 30 seconds that the shared property
    ''' applies.
    ''' </summary>
    Public Shared Function Table(pStrSQL As String, pCommandTimeOut As Int32) As DataTable
        Dim myTable As New DataTable
        If _ConnectionString = "" Then Return myTable
        Dim mTransaction As Boolean = False

        Dim cmd As SqlCommand = _mySqlConnection.CreateCommand
        cmd.CommandText = pStrSQL
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = pCommandTimeOut
        If TransactionIsActive Then
            cmd.Transaction = _mySqlTransaction
            mTransaction = True
        End If

        Try
            Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter(cmd)
            dataAdapter.Fill(myTable)
            ' Adding a parameter array to a command and filling it needs a connection opened by
            ' Instance. The parameters are added to this command, so the same SqlParameter objects
            ' cannot be reused on another command.
            cmd.Dispose()
            dataAdapter.Dispose()
        Catch ex As Exception
            ' Exceptions of any type are caught here, not only SqlException.
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message + vbNewLine + "Befehl: " + pStrSQL, ex)
            Else
                ErrorOfExecute(mTransaction, ex, pStrSQL)
            End If

        End Try

        Return myTable
    End Function


    Private Shared Function Table(pCommandType As CommandType, pActionSQL As String, ByRef pSqlParByRef As SqlParameter()) As DataTable

        Dim myTable As New DataTable
        If _ConnectionString = "" Then Return myTable

        Dim cmd As SqlCommand = _mySqlConnection.CreateCommand
        cmd.CommandText = pActionSQL
        cmd.CommandType = pCommandType
        cmd.CommandTimeout = SQLCommandTimeOut

        Dim mTransaction As Boolean = False
        If TransactionIsActive Then
            cmd.Transaction = _mySqlTransaction
            mTransaction = True
        End If

        ' Parameters are added as given; no NULL conversion is done here, unlike ExecuteSQL.
        For i = 0 To pSqlParByRef.Length - 1
            cmd.Parameters.Add(pSqlParByRef(i))
        Next

        Try
            Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter(cmd)
            dataAdapter.Fill(myTable)
            cmd.Dispose()
            dataAdapter.Dispose()
        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message + vbNewLine + "Befehl: " + IIf(pActionSQL = "", "<leer>", pActionSQL), ex)
            Else
                ErrorOfExecute(mTransaction, ex, pActionSQL)
            End If

        End Try

        Return myTable

    End Function
#End Region

#Region "ReadDATASET"
    Public Shared Function DataSet(pSP As String, pSqlPar() As SqlParameter) As DataSet
        Return DataSet(CommandType.StoredProcedure, pSP, pSqlPar)
    End Function
    Public Shared Function DataSet(pStrSQL As String) As DataSet
        Return DataSet(CommandType.Text, pStrSQL, New SqlParameter() {})
    End Function


    Private Shared Function DataSet(pCommandType As CommandType, pActionSQL As String, pSqlPar() As SqlParameter) As DataSet
        Dim ds As New DataSet

        ' Also returns an empty DataSet when the connection field is Nothing, for example after
        ' CloseConnection.
        If _ConnectionString = "" OrElse _mySqlConnection Is Nothing Then Return ds

        Dim cmd As SqlCommand = _mySqlConnection.CreateCommand
        cmd.CommandText = pActionSQL
        cmd.CommandType = pCommandType
        cmd.CommandTimeout = SQLCommandTimeOut

        Dim mTransaction As Boolean = False
        If TransactionIsActive Then
            cmd.Transaction = _mySqlTransaction
            mTransaction = True
        End If

        For i = 0 To pSqlPar.Length - 1
            cmd.Parameters.Add(pSqlPar(i))
        Next

        Try
            Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter(cmd)
            ' Fill adds one DataTable to the DataSet for each result set the command returns.
            dataAdapter.Fill(ds)
            cmd.Dispose()
            dataAdapter.Dispose()
        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message + vbNewLine + "Befehl: " + IIf(pActionSQL = "", "<leer>", pActionSQL), ex)
            Else
                ErrorOfExecute(mTransaction, ex, pActionSQL)
            End If

        End Try

        Return ds

    End Function

#End Region

#Region "ExecuteSQL"
    ''' <summary>
    ''' Always runs pSpSQL as a stored procedure.
    ''' </summary>
    Public Shared Sub ExecuteSQLsp(pSpSQL As String, pSqlParameter() As SqlParameter)
        Dim mTrans As Boolean = False
        Try
            Dim cmd As SqlCommand = New SqlCommand(pSpSQL, _mySqlConnection)
            cmd.CommandTimeout = SQLCommandTimeOut
            cmd.CommandType = CommandType.StoredProcedure

            For Each item As SqlParameter In pSqlParameter

                If item.Value IsNot Nothing Then
                    If TypeOf item.Value Is Int32 AndAlso item.DbType <> DbType.Boolean Then
                        ' The caller's parameter objects are changed in place: Int32 0 becomes
                        ' NULL except for Boolean parameters, and "" or "NULL" becomes NULL.
                        item.Value = IIf(item.Value = 0, DBNull.Value, item.Value)
                    ElseIf TypeOf item.Value Is String Then
                        item.Value = IIf(item.Value = "NULL" Or item.Value = "", DBNull.Value, item.Value)
                    End If
                End If
                cmd.Parameters.Add(item)
            Next
            If TransactionIsActive Then
                cmd.Transaction = _mySqlTransaction
                mTrans = True
            End If
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Catch ex As SqlException
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message + vbNewLine + "Befehl: " + pSpSQL, ex)
            Else
                ErrorOfExecute(mTrans, ex, pSpSQL)

            End If
        End Try

    End Sub

    Public Shared Sub ExecuteSQL(pActionSQL As String, pSqlParameter() As SqlParameter)
        Dim mTrans As Boolean = False
        Try
            Dim cmd As SqlCommand = New SqlCommand(pActionSQL, _mySqlConnection)
            cmd.CommandTimeout = SQLCommandTimeOut
            ' " FROM " is matched in any case, with its spaces. "SELECT 1" has no FROM and is
            ' therefore run as a stored procedure name.
            If InStr(pActionSQL.ToUpper, " FROM ") = 0 And
                    Left(pActionSQL.ToUpper.Trim, 7) <> "UPDATE " And
                    Left(pActionSQL.ToUpper.Trim, 7) <> "INSERT " And
                    Left(pActionSQL.ToUpper.Trim, 7) <> "DELETE " Then
                cmd.CommandType = CommandType.StoredProcedure
            Else
                cmd.CommandType = CommandType.Text
            End If

            For Each item As SqlParameter In pSqlParameter
                ' Commands whose name ends in "_DEL", in any case, keep an Int32 0 as 0. For all
                ' other commands, an Int32 0 that is not a Boolean parameter becomes NULL,
                ' changing the caller's parameter object.
                If Right(pActionSQL, 4).ToUpper <> "_DEL" Then
                    If TypeOf item.Value Is Int32 And item.DbType <> DbType.Boolean Then
                        item.Value = IIf(item.Value = 0, DBNull.Value, item.Value)
                    End If
                End If
                cmd.Parameters.Add(item)
            Next
            If TransactionIsActive Then
                cmd.Transaction = _mySqlTransaction
                mTrans = True
            End If

            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Catch ex As SqlException
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message + vbNewLine + "Befehl: " + pActionSQL, ex)
            Else
                ErrorOfExecute(mTrans, ex, pActionSQL)
            End If
        End Try

    End Sub
    Public Shared Sub ExecuteSQL(pStrSQL As String, pCommandTimeout As Int32)
        Dim mTran As Boolean = False
        Try
            ' Left with the default CommandType.Text, so pStrSQL is always sent as plain SQL.
            ' Instance relies on this for its SET statements.
            Dim cmd As SqlCommand = _mySqlConnection.CreateCommand
            cmd.CommandTimeout = pCommandTimeout
            cmd.CommandText = pStrSQL

            If TransactionIsActive Then
                cmd.Transaction = _mySqlTransaction
                mTran = True
            End If

            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Catch ex As Exception
            If CheckAppName(Application.ProductName) Then
                Throw New Exception(ex.Message + vbNewLine + "Befehl: " + pStrSQL, ex)
            Else
                ErrorOfExecute(mTran, ex, pStrSQL)
            End If
        End Try

    End Sub
    Public Shared Sub ExecuteSQL(pStrSQL As String)
        ExecuteSQL(pStrSQL, SQLCommandTimeOut)
    End Sub

#End Region

#Region "ReadVarBinary"
    ''' <summary>
    ''' Reads the first column of the first row as bytes. It has none of the error handling of the
    ''' other methods, so errors from ExecuteReader reach the caller.
    ''' </summary>
    Public Shared Function VarBinaryValue(ByVal pStrSQL As String) As Byte()
        Dim myByteAry As Byte() = Nothing
        Dim cmd As SqlCommand = New SqlCommand(pStrSQL, _mySqlConnection)
        cmd.CommandTimeout = SQLCommandTimeOut
        If TransactionIsActive Then cmd.Transaction = _mySqlTransaction
        Using reader As SqlDataReader = cmd.ExecuteReader()
            reader.Read()
            ' With no rows the result stays Nothing.
            If reader.HasRows Then
                Try
                    ' GetBytes with a Nothing buffer returns the total length of the value, so a
                    ' 5-byte value gives an array with indexes 0 to 4. A failure in either
                    ' GetBytes call is ignored, and then the array may stay Nothing or hold unread
                    ' zero bytes.
                    ReDim myByteAry(Convert.ToInt32(reader.GetBytes(0, 0, Nothing, 0, Integer.MaxValue)) - 1)
                    reader.GetBytes(0, 0, myByteAry, 0, myByteAry.Length)
                Catch ex As Exception
                End Try
            End If
        End Using
        Return myByteAry
    End Function
#End Region
    Private Shared Function CheckAppName(pAppName As String)
        If ListOfApp.Count = 0 Then
            Return False
        Else
            ' Compares the product name with each list entry without regard to case, and returns
            ' True if any entry matches.
            Return ListOfApp.Select(Function(ap) ap).Where(Function(ap) ap.ToLower = pAppName.ToLower).Any
        End If
    End Function
End Class
