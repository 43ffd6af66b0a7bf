' Routes the AI feature's database access through one named connection string. Reads run through
' Fill inside a ReadCommitted transaction that is always rolled back, so nothing done through
' QueryTable persists. ExecuteReturningTable uses the same Fill without a transaction, so an
' INSERT that returns rows stays committed. ExecuteSQL runs writes without reading results, and
' the binders build typed SqlParameter objects that turn Nothing into DBNull.
Imports Microsoft.Data.SqlClient

Public Class C_AI_Dal

    Private Const CONN_NAME As String = "Generator"

    Private Shared ReadOnly Property ConnectionString As String
        Get
            ' Resolved on each access; every call opens its own connection.
            Return DorlaVex.C_ConnStr.ConnStrObneZo(CONN_NAME)
        End Get
    End Property

    '===========================================================================
    ' QueryTable MIT Rollback
    '  Read-only Operations
    '===========================================================================
    Public Shared Function QueryTable(ByVal pSQL As String, ByVal pTimeoutSeconds As Integer) As Data.DataTable
        ' A timeout applies only when it is positive.
        Return Fill(pSQL, Nothing, pTimeoutSeconds, 0, True)
    End Function

    Public Shared Function QueryTable(ByVal pSQL As String, ByVal ParamArray pParameter As SqlParameter()) As Data.DataTable
        Return Fill(pSQL, pParameter, 0, 0, True)
    End Function

    ''' <summary>
    ''' Stops filling after pMaxRows rows; the statement itself runs unchanged on the server.
    ''' </summary>
    Public Shared Function QueryTableLimited(ByVal pSQL As String, ByVal pTimeoutSeconds As Integer, ByVal pMaxRows As Integer) As Data.DataTable
        Return Fill(pSQL, Nothing, pTimeoutSeconds, pMaxRows, True)
    End Function

    ''' <summary>
    ''' Unlike QueryTable, this takes a plain array, so callers pass the parameters as an explicit
    ''' array.
    ''' </summary>
    Public Shared Function ExecuteReturningTable(ByVal pSQL As String, ByVal pParameter As SqlParameter()) As Data.DataTable
        Return Fill(pSQL, pParameter, 0, 0, False)
    End Function

    '===========================================================================
    ' Execute(non-Query) ohne Rollback
    '  Schreibende Operations
    '===========================================================================
    Public Shared Sub ExecuteSQL(ByVal pSQL As String, ByVal ParamArray pParameter As SqlParameter())
        ' Each statement commits on its own; exceptions reach the caller after the connection is
        ' disposed.
        Using lConn As New SqlConnection(ConnectionString)
            Using lCmd As New SqlCommand(pSQL, lConn)
                lCmd.CommandType = Data.CommandType.Text

                If pParameter IsNot Nothing Then
                    lCmd.Parameters.AddRange(pParameter)
                End If

                lConn.Open()
                lCmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    '===========================================================================
    ' Fill DataTable SqlDataAdapter
    ' Eine interne Methode mit allen Verhalten für das Füllen der Datatables
    '===========================================================================
    Private Shared Function Fill(ByVal pSQL As String, ByVal pParameter As SqlParameter(),
                                 ByVal pTimeoutSeconds As Integer, ByVal pMaxRows As Integer,
                                 ByVal pRollback As Boolean) As Data.DataTable
        Dim lDT As New Data.DataTable

        Using lConn As New SqlConnection(ConnectionString)
            lConn.Open()

            Dim lTrans As SqlTransaction = Nothing
            ' The transaction exists only to be rolled back in Finally, discarding any change the
            ' statement made even when it succeeded.
            If pRollback = True Then
                lTrans = lConn.BeginTransaction(Data.IsolationLevel.ReadCommitted)
            End If

            Try
                Using lCmd As New SqlCommand(pSQL, lConn, lTrans)
                    lCmd.CommandType = Data.CommandType.Text

                    ' Zero or negative keeps the command's default timeout.
                    If pTimeoutSeconds > 0 Then
                        lCmd.CommandTimeout = pTimeoutSeconds
                    End If

                    If pParameter IsNot Nothing Then
                        lCmd.Parameters.AddRange(pParameter)
                    End If

                    Using lAdapter As New SqlDataAdapter(lCmd)
                        If pMaxRows > 0 Then
                            ' Fill(startRecord, maxRecords, table) starts at the first row:
                            ' pMaxRows 500 on a 10,000-row result fills 500 rows.
                            lAdapter.Fill(0, pMaxRows, lDT)   ' Begrenzung: lAdapter.Fill(startIndex, pageSize, DT)
                        Else
                            lAdapter.Fill(lDT)
                        End If
                    End Using
                End Using
            Finally
                ' Runs on success and failure; a rollback error is swallowed so an exception from
                ' the query itself is the one the caller sees.
                If lTrans IsNot Nothing Then
                    Try
                        lTrans.Rollback()
                    Catch
                        ' Fehler beim Rollback ignorieren
                    End Try
                    lTrans.Dispose()
                End If
            End Try
        End Using

        ' Without a result set, the caller gets an empty table, not Nothing.
        Return lDT
    End Function

    '===========================================================================
    ' Parameter-Binder
    '===========================================================================
    Public Shared Function ParBindNVarCh(ByVal pName As String, ByVal pLength As Integer, ByVal pValue As String) As SqlParameter
        Dim lPar As New SqlParameter(pName, Data.SqlDbType.NVarChar, pLength)
        ' Nothing becomes SQL NULL while "" stays an empty string; pLength is the declared
        ' parameter size.
        lPar.Value = If(pValue IsNot Nothing, CType(pValue, Object), DBNull.Value)
        Return lPar
    End Function

    Public Shared Function ParBindNVarChMax(ByVal pName As String, ByVal pValue As String) As SqlParameter
        ' Size -1 declares nvarchar(max) for text of any length.
        Dim lPar As New SqlParameter(pName, Data.SqlDbType.NVarChar, -1)
        lPar.Value = If(pValue IsNot Nothing, CType(pValue, Object), DBNull.Value)
        Return lPar
    End Function

    Public Shared Function ParBindInt32(ByVal pName As String, ByVal pValue As Integer) As SqlParameter
        Return New SqlParameter(pName, Data.SqlDbType.Int) With {.Value = pValue}
    End Function

End Class
