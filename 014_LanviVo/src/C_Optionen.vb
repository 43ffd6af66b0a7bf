' Reads and writes named program options through the stored procedures wfp_OPTIONEN_SEL and
' wfp_OPTIONEN_UPD via C_Data, keyed by a property name bound as up to 40 characters. Each getter
' takes the first returned row and reads one typed column: TEXT_VALUE, NUMBER_VALUE, DATE_VALUE or
' DOUBLE_VALUE. Each setter sends all six update parameters with only the matching value filled
' and the rest Nothing. GetText and GetNumber fail silently with a default, while the other
' methods report the exception text through C_MssgBox.
Imports Microsoft.Data.SqlClient
Imports DorlaVex

Public Class C_Optionen

    ''' <summary>
    ''' Returns "" when the call fails or finds no row, since Rows(0) then throws and the exception
    ''' is swallowed; a DBNull TEXT_VALUE also yields "" through ToString.
    ''' </summary>
    Public Shared Function GetText(ByVal strTextProperty As String) As String
        Dim str As String

        str = ""
        Try
            Const Proc As String = "wfp_OPTIONEN_SEL"
            Dim myParams() As SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty)}
            Dim dt As DataTable = C_Data.Table(Proc, myParams)
            str = dt.Rows(0).Item("TEXT_VALUE").ToString
        Catch ex As Exception
        End Try
        Return str

    End Function

    ''' <summary>
    ''' Value is bound as NVARCHAR of length 200; errors are shown as a Fehler box instead of being
    ''' thrown, so callers cannot tell whether the write succeeded.
    ''' </summary>
    Public Shared Sub SetText(ByVal strTextProperty As String, ByVal Value As String)

        Try
            Dim myParams() As SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty),
                                              C_Data.ParBindNVarCh("TEXT", 200, Value),
                                              C_Data.ParBindInt32("NUMBER", Nothing),
                                              C_Data.ParBindDec("DOUBLE", 1, 0, Nothing),
                                              C_Data.ParBindDate("DATE", Nothing),
                                              C_Data.ParBindNVarCh("BEMERKUNG", 1000, Nothing)}

            C_Data.ExecuteSQL("wfp_OPTIONEN_UPD", myParams)

        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Fehler)
        End Try

    End Sub

    Public Shared Function GetNumber(ByVal strTextProperty As String) As Integer
        Dim int As Integer
        Dim dt As DataTable

        int = 0
        Try
            Dim myParams() As SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty)}
            dt = C_Data.Table("wfp_OPTIONEN_SEL", myParams)
            ' A DBNull NUMBER_VALUE becomes "" through ToString, which CInt rejects. That
            ' exception, like a missing row, is swallowed and 0 is returned, so an unset option
            ' and a stored 0 look alike.
            int = CInt(dt.Rows(0).Item("NUMBER_VALUE").ToString)

        Catch ex As Exception
        End Try

        Return int
    End Function

    Public Shared Sub SetNumber(ByVal strTextProperty As String, ByVal Value As Integer)

        Try
            ' Only NUMBER carries a value; the other columns are sent as Nothing, as in every
            ' setter here.
            Dim myParams() As SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty),
                                              C_Data.ParBindNVarCh("TEXT", 200, Nothing),
                                              C_Data.ParBindInt32("NUMBER", Value),
                                              C_Data.ParBindDec("DOUBLE", 1, 0, Nothing),
                                              C_Data.ParBindDate("DATE", Nothing),
                                              C_Data.ParBindNVarCh("BEMERKUNG", 1000, Nothing)}

            C_Data.ExecuteSQL("wfp_OPTIONEN_UPD", myParams)

        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Fehler)
        End Try

    End Sub

    ''' <summary>A yes/no option, stored as the number 1 or 0 (read back with GetNumber(...) = 1).</summary>
    Public Shared Sub SetBoolResource(ByVal strTextProperty As String, ByVal Value As Boolean)
        SetNumber(strTextProperty, If(Value, 1, 0))
    End Sub

    Public Shared Function GetDate(ByVal strTextProperty As String) As Date
        ' 1900-01-01 is returned when DATE_VALUE is DBNull, when no row comes back, or after any
        ' error, which is then also shown to the user.
        Dim date_ As Date = DateSerial(1900, 1, 1)
        Dim tb As DataTable

        Try
            Dim myParams() As SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty)}
            tb = C_Data.Table("wfp_OPTIONEN_SEL", myParams)
            If Not IsDBNull(tb.Rows(0).Item("DATE_VALUE")) Then
                date_ = CDate(tb.Rows(0).Item("DATE_VALUE"))
            End If
            tb = Nothing
        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Fehler)
        End Try
        Return date_

    End Function

    Public Shared Sub SetDate(ByVal strTextProperty As String, ByVal Value As Date)

        Try
            Dim myParams() As SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty),
                                              C_Data.ParBindNVarCh("TEXT", 200, Nothing),
                                              C_Data.ParBindInt32("NUMBER", Nothing),
                                              C_Data.ParBindDec("DOUBLE", 1, 0, Nothing),
                                              C_Data.ParBindDate("DATE", Value),
                                              C_Data.ParBindNVarCh("BEMERKUNG", 1000, Nothing)}

            C_Data.ExecuteSQL("wfp_OPTIONEN_UPD", myParams)

        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Fehler)
        End Try

    End Sub

    Public Shared Function GetDouble(ByVal strproperty As String) As Double
        Dim dbl As Double
        Dim tb As DataTable

        Try
            Dim myParams() As SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, strproperty)}
            tb = C_Data.Table("wfp_OPTIONEN_SEL", myParams)
            ' A DBNull DOUBLE_VALUE becomes 0; a missing row throws into the Catch, which returns
            ' 0.0 and shows the error.
            dbl = CDbl(IIf(IsDBNull(tb.Rows(0).Item("DOUBLE_VALUE")), 0, tb.Rows(0).Item("DOUBLE_VALUE")))
            tb = Nothing
        Catch ex As Exception
            dbl = 0.0
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Fehler)
        End Try
        Return dbl
    End Function

    Public Shared Sub SetDouble(ByVal strTextProperty As String, ByVal Value As Double)

        Try
            ' Unlike the other setters, DOUBLE is bound with the arguments 4 and 2, and the value
            ' is passed as text from CStr, which formats with the current culture; TEXT, NUMBER
            ' and DATE stay Nothing.
            Dim myParams() As SqlParameter = {C_Data.ParBindNVarCh("PROPERTY", 40, strTextProperty),
                                              C_Data.ParBindNVarCh("TEXT", 200, Nothing),
                                              C_Data.ParBindInt32("NUMBER", Nothing),
                                              C_Data.ParBindDec("DOUBLE", 4, 2, CStr(Value)),
                                              C_Data.ParBindDate("DATE", Nothing),
                                              C_Data.ParBindNVarCh("BEMERKUNG", 1000, Nothing)}

            C_Data.ExecuteSQL("wfp_OPTIONEN_UPD", myParams)

        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Fehler)
        End Try

    End Sub

End Class
