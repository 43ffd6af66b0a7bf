' Reads and writes single typed option values, each keyed by a property name, through the stored
' procedures midetor_OPTIONEN_SEL and midetor_OPTIONEN_UPD via C_Data. Every getter reads the
' first returned row and one value column, TEXT_VALUE, NUMBER_VALUE, DATE_VALUE or DOUBLE_VALUE,
' depending on the type. Every setter sends the same six parameters, fills only the one for its
' type and passes Nothing for the rest. Error handling differs: GetText and GetNumber silently
' return "" or 0, while GetDate, GetDouble and all setters show the exception message in an error
' dialog through C_MssgBox.
Imports MidetorControlLib
Imports MidetorDAL

Public Class C_Optionen

  ''' <summary>
  ''' Returns "" when the property has no row or the query fails, because the exception is
  ''' swallowed.
  ''' </summary>
  Public Shared Function GetText(ByVal pProperty As String) As String
    Dim ret_GetText As String = ""
    Try
      Dim mySql As String = "midetor_OPTIONEN_SEL"
      Dim myPrm() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, pProperty)}
      ' A DBNull value turns into "" through ToString, so a null TEXT_VALUE also yields "".
      ret_GetText = CStr(C_Data.Table(mySql, myPrm).Rows(0)("TEXT_VALUE").ToString)
    Catch ex As Exception
    End Try
    Return ret_GetText
  End Function

  ''' <summary>
  ''' Writes only the text; NUMBER, DOUBLE, DATE and BEMERKUNG are sent as Nothing.
  ''' </summary>
  Public Shared Sub SetText(ByVal pProperty As String, ByVal pValuetext As String)
    Try
      Dim myPrm() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, pProperty), _
                                               C_Data.ParBindNVarCh("TEXT", 200, pValuetext), _
                                               C_Data.ParBindInt32("NUMBER", Nothing), _
                                               C_Data.ParBindDec("DOUBLE", 1, 0, Nothing), _
                                               C_Data.ParBindDate("DATE", Nothing), _
                                               C_Data.ParBindNVarCh("BEMERKUNG", 1000, Nothing)}
      C_Data.ExecuteSQL("midetor_OPTIONEN_UPD", myPrm)
    Catch ex As Exception
      C_MssgBox.ShowMessageBox(ex.Message, ucMssgBoxTyp.Fehler)
    End Try
  End Sub

  Public Shared Function GetNumber(ByVal pProperty As String) As Integer
    Dim ret_GetNumber As Integer = 0
    Try
      Dim mySql As String = "midetor_OPTIONEN_SEL"
      Dim myPrm() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, pProperty)}
      ' A DBNull value becomes "" through ToString, and CInt("") throws; the empty Catch then
      ' leaves the result at 0, just as a missing row or a non-numeric value does.
      ret_GetNumber = CInt(C_Data.Table(mySql, myPrm).Rows(0)("NUMBER_VALUE").ToString)
    Catch ex As Exception
    End Try
    Return ret_GetNumber
  End Function

  Public Shared Sub SetNumber(ByVal pProperty As String, ByVal pValueInt As Integer)
    Try
      Dim myPrm() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, pProperty), _
                                               C_Data.ParBindNVarCh("TEXT", 200, Nothing), _
                                               C_Data.ParBindInt32("NUMBER", pValueInt), _
                                               C_Data.ParBindDec("DOUBLE", 1, 0, Nothing), _
                                               C_Data.ParBindDate("DATE", Nothing), _
                                               C_Data.ParBindNVarCh("BEMERKUNG", 1000, Nothing)}
      C_Data.ExecuteSQL("midetor_OPTIONEN_UPD", myPrm)
    Catch ex As Exception
      C_MssgBox.ShowMessageBox(ex.Message, ucMssgBoxTyp.Fehler)
    End Try
  End Sub

  Public Shared Function GetDate(ByVal pProperty As String) As Date
    ' This fixed DateSerial value is returned when DATE_VALUE is null, when no row exists or when
    ' the query fails.
    Dim ret_GetDate As Date = DateSerial(1900, 1, 1)
    Try
      Dim mySql As String = "midetor_OPTIONEN_SEL"
      Dim myPrm() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, pProperty)}
      With C_Data.Table(mySql, myPrm)
        ' The null check avoids CDate failing on DBNull. A missing row, though, throws at Rows(0)
        ' and shows the error dialog.
        If Not IsDBNull(.Rows(0)("DATE_VALUE")) Then
          ret_GetDate = CDate(.Rows(0)("DATE_VALUE"))
        End If
      End With
    Catch ex As Exception
      C_MssgBox.ShowMessageBox(ex.Message, ucMssgBoxTyp.Fehler)
    End Try
    Return ret_GetDate
  End Function

  Public Shared Sub SetDate(ByVal pProperty As String, ByVal pValueDate As Date)
    Try
      Dim myPrm() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, pProperty), _
                                               C_Data.ParBindNVarCh("TEXT", 200, Nothing), _
                                               C_Data.ParBindInt32("NUMBER", Nothing), _
                                               C_Data.ParBindDec("DOUBLE", 1, 0, Nothing), _
                                               C_Data.ParBindDate("DATE", pValueDate), _
                                               C_Data.ParBindNVarCh("BEMERKUNG", 1000, Nothing)}
      C_Data.ExecuteSQL("midetor_OPTIONEN_UPD", myPrm)
    Catch ex As Exception
      C_MssgBox.ShowMessageBox(ex.Message, ucMssgBoxTyp.Fehler)
    End Try
  End Sub

  ''' <summary>
  ''' Returns 0.0 for a null value. On any failure it also shows the error dialog and returns 0.0.
  ''' </summary>
  Public Shared Function GetDouble(ByVal pProperty As String) As Double
    Dim ret_GetDouble As Double
    Try
      Dim mySql As String = "midetor_OPTIONEN_SEL"
      Dim myPrm() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, pProperty)}
      With C_Data.Table(mySql, myPrm)
        ' IIf evaluates both branches, which works here because reading a DBNull cell does not
        ' throw. CDbl then converts either the 0 or the stored value.
        ret_GetDouble = CDbl(IIf(IsDBNull(.Rows(0)("DOUBLE_VALUE")), 0, .Rows(0)("DOUBLE_VALUE")))
      End With
    Catch ex As Exception
      ret_GetDouble = 0.0
      C_MssgBox.ShowMessageBox(ex.Message, ucMssgBoxTyp.Fehler)
    End Try
    Return ret_GetDouble
  End Function

  Public Shared Sub SetDouble(ByVal pProperty As String, ByVal pValueDouble As Double)
    Try
      ' Unlike the other setters, which pass 1, 0 for the DOUBLE parameter, this one binds it with
      ' 4, 2 and the given value.
      Dim myPrm() As SqlClient.SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, pProperty), _
                                               C_Data.ParBindNVarCh("TEXT", 200, Nothing), _
                                               C_Data.ParBindInt32("NUMBER", Nothing), _
                                               C_Data.ParBindDec("DOUBLE", 4, 2, pValueDouble), _
                                               C_Data.ParBindDate("DATE", Nothing), _
                                               C_Data.ParBindNVarCh("BEMERKUNG", 1000, Nothing)}
      C_Data.ExecuteSQL("midetor_OPTIONEN_UPD", myPrm)
    Catch ex As Exception
      C_MssgBox.ShowMessageBox(ex.Message, ucMssgBoxTyp.Fehler)
    End Try
  End Sub
End Class
