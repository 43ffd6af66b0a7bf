Imports Microsoft.Data.SqlClient
Imports System.IO
Imports ObtaTro.DxReport

Namespace DALReport
Friend Class C_Data

    ''' <summary>
    ''' Ausführung einer SQL-Anweisung
    ''' </summary>
    ''' <param name="strSQL">SQL-Anweisung</param>
    ''' <remarks></remarks>
    Public Shared Sub ExecuteSQL(strSQL As String)
        Dim m_Command As New SqlCommand

        With m_Command
            .Connection = C_RepSharedData.GetSqlConnection
            .CommandType = System.Data.CommandType.Text
            .CommandText = strSQL
        End With

        Try
            m_Command.ExecuteNonQuery()
            m_Command.Dispose()

        Catch ex As Exception

            Throw New Exception("Fehler SQL: " & ex.Message & vbCrLf & "Command:" & vbCrLf & strSQL, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ergibt eine Datatable einer SQL-Abfrage
    ''' </summary>
    ''' <param name="strSQL">Select-Statement</param>
    ''' <returns>Datatable mit Ergebnis</returns>
    ''' <remarks></remarks>
    Public Shared Function Table(strSQL As String) As DataTable
        Dim Tbl As New DataTable
        Dim m_Command As New SqlCommand
        With m_Command
            .Connection = C_RepSharedData.GetSqlConnection
            .CommandType = System.Data.CommandType.Text
            .CommandText = strSQL
        End With

        Try
            Dim m_Adapter As New SqlDataAdapter(m_Command)
            m_Adapter.Fill(Tbl)
            m_Command.Dispose()
            m_Adapter.Dispose()

        Catch ex As Exception

            Throw New Exception("Fehler SQL: " & ex.Message & vbCrLf & "Command:" & vbCrLf & strSQL, ex)
        End Try

        Return Tbl
    End Function

    ''' <summary>
    ''' Gibt Datatable nach SQL-Abfrage zurück, Parameter befinden in einem Array von SqlParamter
    ''' </summary>
    ''' <param name="actionSQL">Select Statement mit eventuellen Parameter</param>
    ''' <param name="Par">Array von SqluatinParameter</param>
    ''' <returns>Ergebnis Datatable</returns>
    ''' <remarks></remarks>
    Public Shared Function Table(actionSQL As String, ByRef Par() As SqlParameter) As DataTable
        'Path-Variante 
        Return Table(actionSQL, Par, True)
    End Function
    Public Shared Function Table(actionSQL As String, ByRef Par() As SqlParameter, isStorageProc As Boolean) As DataTable
        Dim Tbl As New DataTable
        Dim Tbl2 As New DataTable
        Dim m_Command As New SqlCommand
        With m_Command
            .Connection = C_RepSharedData.GetSqlConnection
            If isStorageProc Then
                .CommandType = System.Data.CommandType.StoredProcedure
            Else
                .CommandType = System.Data.CommandType.Text
            End If

            .CommandText = actionSQL
            For i = 0 To Par.Length - 1
                .Parameters.Add(Par(i))
            Next
        End With

        Try
            Dim m_Adapter As New SqlDataAdapter(m_Command)
            m_Adapter.Fill(Tbl)
            m_Command.Dispose()
            m_Adapter.Dispose()

        Catch ex As Exception

            Throw New Exception("Fehler SQL: " & ex.Message & vbCrLf & "Command:" & vbCrLf & actionSQL, ex)
        End Try

        Return Tbl
    End Function
    ''' <summary>
    ''' Einbinden von Memochengröße größer 8000 
    ''' </summary>
    ''' <param name="nameOfPar">Parametername</param>
    ''' <param name="value">Parameterwert</param>
    ''' <returns>SqlParameter Objekt</returns>
    ''' <remarks>Memochen größer als 8000 müssen als varbinary ohne direkte Konvertierung an SQL übermitteln</remarks>
    Public Shared Function ParBindVarBinary(nameOfPar As String, value As Object) As SqlParameter
        Dim Par As SqlParameter

        If value Is Nothing OrElse Convert.IsDBNull(value) OrElse value.GetType.Name <> "Byte[]" Then
            Par = New SqlParameter(nameOfPar, SqlDbType.VarBinary, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, DBNull.Value)
        Else
            Par = New SqlParameter(nameOfPar, SqlDbType.VarBinary, DirectCast(value, Byte()).Length, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
        End If
        Return Par
    End Function

    ''' <summary>
    ''' Ausführung einer Actionabfrage (Insert,Update,Delete)
    ''' mit Parametern
    ''' </summary>
    ''' <param name="actionSQL">Actionabfrage</param>
    ''' <param name="parameter">Array von SQL-Parameter (ACHTUNG da darf kein Empty sein ist ganz wichtig)</param>
    ''' <remarks></remarks>
    Public Shared Sub ExecuteSQL(actionSQL As String, parameter() As SqlParameter)
        Dim affectedRows As Integer
        'insert , update, delete, create, alter
        Dim m_Command As New SqlCommand

        Try
            With m_Command
                .Connection = C_RepSharedData.GetSqlConnection
                .CommandType = System.Data.CommandType.Text
                .CommandText = actionSQL

                For Each Par In parameter
                    If TypeOf (Par.Value) Is Integer Then
                        Par.Value = If(CInt(Par.Value) = 0, DBNull.Value, Par.Value)
                    End If

                    .Parameters.Add(Par)
                Next
            End With

            affectedRows = m_Command.ExecuteNonQuery()
            m_Command.Dispose()

        Catch ex As Exception

            Throw New Exception("Fehler SQL: " & ex.Message & vbCrLf & "Command:" & vbCrLf & actionSQL, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Liest einen Wert als Byte-Array ein
    ''' </summary>
    ''' <param name="strSQL">SQL-Select-Anweisung</param>
    ''' <returns>Byteslist</returns>
    ''' <remarks></remarks>
    Public Shared Function VarBinaryValue(strSQL As String) As Byte()
        Dim retValue() As Byte = Nothing
        Dim m_Command As New SqlCommand
        With m_Command
            .Connection = C_RepSharedData.GetSqlConnection
            .CommandType = System.Data.CommandType.Text
            .CommandText = strSQL
        End With

        Try

            Using reader As SqlDataReader = m_Command.ExecuteReader()
                reader.Read()
                If reader.HasRows Then
                    Try
                        'Lese die Daten byteweise als Byte-Array
                        retValue = New Byte(CType(Convert.ToInt32(reader.GetBytes(0, 0, Nothing, 0, Integer.MaxValue)) - 1, Integer)) {}
                        reader.GetBytes(0, 0, retValue, 0, retValue.Length)
                    Catch ex As Exception
                    End Try
                End If
            End Using
            m_Command.Dispose()
        Catch ex As Exception
            Throw
        End Try

        Return retValue
    End Function
    ''' <summary>
    ''' Als Parameter, wenn ID NULL = Empty
    ''' oder ID größer 0
    ''' </summary>
    ''' <param name="value">Parameter für ID</param>
    ''' <returns>Nothing/Null = Empty</returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertIntValue(value As Object) As Integer?
        If value Is Nothing Then
            Return Nothing
        ElseIf value.ToString = "" Then
            Return Nothing
        Else
            Return CInt(value)
        End If
    End Function

    Public Shared Function ParBindInt32(nameOfPar As String, ID As Object) As SqlParameter
        Dim Par As SqlParameter
        Dim ParVal As Object = DBNull.Value
        Dim ParValSet As Boolean = False
        If Not ID Is Nothing _
            AndAlso ID.ToString <> "" _
            AndAlso CInt(ID) <> 0 Then

            ParValSet = True
        End If

        If ParValSet Then
            Par = New SqlParameter(nameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, CInt(ID))
        Else
            Par = New SqlParameter(nameOfPar, SqlDbType.Int, 10, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, ParVal)
        End If

        Return Par
    End Function
    ''' <summary>
    ''' Einbinden von varchar NOt null Werten
    ''' </summary>
    ''' <param name="nameOfPar">ParameterName</param>
    ''' <param name="Lenght">Geamtlänge bzw. die max. Länge eines varchar</param>
    ''' <param name="value">value</param>
    ''' <returns></returns>
    Public Shared Function ParBindNVarCh(nameOfPar As String, Lenght As Integer, value As String) As SqlParameter
        Dim Par As New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
        Return Par
    End Function
    ''' <summary>
    ''' Empty in NULL spezieller varchar 
    ''' </summary>
    ''' <param name="nameOfPar"></param>
    ''' <param name="Lenght"></param>
    ''' <param name="value"></param>
    ''' <param name="nullAble"></param>
    ''' <returns></returns>
    Public Shared Function ParBindNVarCh(nameOfPar As String, Lenght As Integer, value As String, nullAble As Boolean) As SqlParameter
        Dim Par As SqlParameter

        If value = "" AndAlso nullAble Then
            Par = New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, DBNull.Value)
        Else
            Par = New SqlParameter(nameOfPar, SqlDbType.NVarChar, Lenght, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, value)
        End If
        Return Par
    End Function

    ''' <summary>
    ''' Als Parameter, wenn Betrag = Empty
    ''' Empty oder Betrag
    ''' </summary>
    ''' <param name="_value">Aktuelle Eingabe</param>
    ''' <returns>Nothing/Null = Empty</returns>
    ''' <remarks></remarks>
    Public Shared Function ParBindDec(nameOfPar As String, Precision As Integer, Scale As Integer, _value As String) As SqlParameter
        Dim retVal As Decimal?

        If _value = "" Then
            retVal = Nothing
        Else
            retVal = CDec(_value)
        End If

        Dim param_Selling As New SqlParameter(nameOfPar, SqlDbType.Decimal, Precision, ParameterDirection.Input, True, Precision, Scale, nameOfPar, DataRowVersion.Current, If(retVal.HasValue, CObj(retVal.Value), CObj(DBNull.Value)))

        Return param_Selling
    End Function

    ''' <summary>
    ''' Für Datumswert
    ''' </summary>
    ''' <param name="nameOfPar">Name des Parameters</param>
    ''' <param name="value">Wert</param>
    ''' <returns>null wenn min-Date oder null</returns>
    ''' <remarks></remarks>
    Public Shared Function ParBindDate(nameOfPar As String, [value] As Date?) As SqlParameter
        Dim Par As New SqlParameter(nameOfPar, SqlDbType.Date, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, If(value.HasValue AndAlso value.Value <> Date.MinValue, CObj(value.Value), CObj(DBNull.Value)))
        Return Par
    End Function

    ''' <summary>
    ''' Für Datumswert
    ''' </summary>
    ''' <param name="nameOfPar">Name des Parameters</param>
    ''' <param name="value">Wert</param>
    ''' <returns>null wenn min-Date oder null</returns>
    ''' <remarks></remarks>
    Public Shared Function ParBindDateTime(nameOfPar As String, [value] As DateTime?) As SqlParameter
        Dim ParValue As Object = DBNull.Value

        If value.HasValue AndAlso value <> DateTime.MinValue Then
            ParValue = value
        End If
        Dim Par As New SqlParameter(nameOfPar, SqlDbType.DateTime, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, ParValue)
        Return Par
    End Function

    ''' <summary>
    ''' Spezieller Parameter für GUID
    ''' </summary>
    ''' <param name="nameOfPar">Name des Parmeters</param>
    ''' <param name="value">Wert</param>
    ''' <returns>SqlParam-Objekt</returns>
    ''' <remarks></remarks>
    Public Shared Function ParBindGUID(nameOfPar As String, [value] As String) As SqlParameter
        Dim Par As New SqlParameter(nameOfPar, SqlDbType.UniqueIdentifier, 0, ParameterDirection.Input, True, 0, 0, nameOfPar, DataRowVersion.Current, New Guid(value))
        Return Par
    End Function

End Class

End Namespace
