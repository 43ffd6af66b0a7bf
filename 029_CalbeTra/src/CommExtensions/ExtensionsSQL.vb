' Turns .NET values into SQL literal text for statements built as strings. Each overload writes
' "NULL" for a missing value and otherwise a typed literal form. The nullable overloads check for
' a value and then pass it to the non-nullable overload of the same family, so each type's
' formatting rule sits in one place. ConvertToSQL sends an untyped value, such as a data-row
' field, to these overloads by its runtime type, while ConvertToType returns a plain
' culture-dependent string or Nothing instead of a SQL literal.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports CalbeTra.CommDtb
Namespace CommExtensions
    Public Module ExtensionsSQL

        ''' <summary>
        ''' Both Nothing and the empty string become NULL, so empty text is never written through
        ''' this path; otherwise single quotes are doubled and the value is wrapped as a Unicode
        ''' N'...' literal, e.g. it's becomes N'it''s'.
        ''' </summary>
        <Extension()>
        Public Function ToSQL(strField As String) As String
            If strField Is Nothing Then
                Return "NULL"
            ElseIf strField = "" Then
                Return "NULL"
            Else
                Return "N'" + strField.Replace("'", "''") + "'"
            End If
        End Function
        ''' <summary>
        ''' Booleans map to the bit literals 1 and 0.
        ''' </summary>
        <Extension()>
        Public Function ToSQL(ByVal bolField As Boolean) As String
            If bolField = True Then
                Return "1"
            Else
                Return "0"
            End If
        End Function
        ''' <summary>
        ''' Style 104 in CONVERT reads day.month.year. Day and month are not padded, but hour,
        ''' minute and second are padded to two digits, so day 5, month 3 at 9:07:03 gives
        ''' '5.3.&lt;year&gt; 09:07:03'. Milliseconds are dropped.
        ''' </summary>
        <Extension()>
        Public Function ToSQL(ByVal dateField As DateTime) As String
            Return String.Format("CONVERT(datetime, '{0}.{1}.{2} {3}:{4}:{5}', 104)", _
               dateField.Day, dateField.Month, dateField.Year, Right("00" & dateField.Hour, 2), Right("00" & dateField.Minute, 2), Right("00" & dateField.Second, 2))
        End Function
        <Extension()>
        Public Function ToSQL(ByVal dateField As DateTime?) As String
            If dateField Is Nothing Then
                Return "NULL"
            ElseIf Not dateField.HasValue Then
                Return "NULL"
            Else
                Return ToSQL(dateField.Value)
            End If
        End Function
        ''' <summary>
        ''' Passes the value to the DateTime overload of ToSQL_Date below, so only the date is
        ''' written and the time of day is lost.
        ''' </summary>
        Public Function ToSQL_Date(ByVal dateField As DateTime?) As String
            If dateField Is Nothing Then
                Return "NULL"
            ElseIf Not dateField.HasValue Then
                Return "NULL"
            Else
                Return ToSQL_Date(dateField.Value)
            End If
        End Function
        ''' <summary>
        ''' Writes the same style-104 date text as ToSQL_Date, built straight from a DateOnly;
        ''' without the Extension attribute it can only be called as a plain function.
        ''' </summary>
        Public Function ToSQL(ByVal dateField As DateOnly?) As String
            If dateField Is Nothing Then
                Return "NULL"
            ElseIf Not dateField.HasValue Then
                Return "NULL"
            Else
                Return String.Format("CONVERT(datetime, '{0}.{1}.{2}', 104)", dateField.Value.Day, dateField.Value.Month, dateField.Value.Year)
            End If
        End Function
        Public Function ToSQL_Date(ByVal dateField As DateTime) As String
            Return String.Format("CONVERT(datetime, '{0}.{1}.{2}', 104)", _
             dateField.Day, dateField.Month, dateField.Year)
        End Function
        ''' <summary>
        ''' In VB, comparing an Integer to Nothing compares it with 0, so a key of 0 is written as
        ''' NULL, while ToSQL(Integer) writes 0.
        ''' </summary>
        <Extension()>
        Public Function ToSQL_FK(intField As Integer) As String
            If intField = Nothing Then
                Return "NULL"
            Else
                Return Convert.ToString(intField.ToString)
            End If
        End Function
        <Extension()>
        Public Function ToSQL_FK(intField As Integer?) As String
            If intField Is Nothing Then
                Return "NULL"
            ElseIf Not intField.HasValue Then
                Return "NULL"
            Else
                Return ToSQL_FK(intField.Value)
            End If
        End Function
        <Extension()>
        Public Function ToSQL(intField As Integer) As String
            Return Convert.ToString(intField.ToString)
        End Function
        <Extension()>
        Public Function ToSQL(intField As Integer?) As String
            If intField Is Nothing Then
                Return "NULL"
            ElseIf Not intField.HasValue Then
                Return "NULL"
            Else
                Return ToSQL(intField.Value)
            End If
        End Function
        ''' <summary>
        ''' The text comes from the current culture's ToString, and a comma is turned into a dot so
        ''' that a comma decimal separator still gives a SQL number, e.g. 12,5 becomes 12.5.
        ''' </summary>
        <Extension()>
        Public Function ToSQL(decField As Decimal) As String
            Return decField.ToString.Replace(",", ".")
        End Function
        Public Function ToSQL(decField As Decimal?) As String
            If decField Is Nothing Then
                Return "NULL"
            ElseIf Not decField.HasValue Then
                Return "NULL"
            Else
                Return ToSQL(decField.Value)
            End If
        End Function
        ''' <summary>
        ''' Double follows the same comma-to-dot rule as Decimal; its ToString can also produce
        ''' exponent forms such as 1E-07 for very small or very large values.
        ''' </summary>
        Public Function ToSQL(decField As Double) As String
            Return decField.ToString.Replace(",", ".")
        End Function
        Public Function ToSQL(decField As Double?) As String
            If decField Is Nothing Then
                Return "NULL"
            ElseIf Not decField.HasValue Then
                Return "NULL"
            Else
                Return ToSQL(decField.Value)
            End If
        End Function


        'Dynamic
        Public Function ConvertToSQL(objValue As Object) As String
            ' The checks run in order and return at the first match; Nothing and DBNull both give
            ' NULL.
            If objValue Is Nothing Then
                Return "NULL"
            End If
            If objValue Is DBNull.Value Then
                Return "NULL"
            End If
            If TypeOf objValue Is Integer Then
                Return ToSQL(Convert.ToInt32(objValue))
            End If
            If TypeOf objValue Is Decimal Then
                Return ToSQL(Convert.ToDecimal(objValue))
            End If
            ' Int64 and Single go through Decimal, so they get the Decimal formatting; any type
            ' not listed here, such as Short or Guid, reaches the final NULL.
            If TypeOf objValue Is Int64 Then
                Return ToSQL(Convert.ToDecimal(objValue))
            End If
            If TypeOf objValue Is Double Then
                Return ToSQL(Convert.ToDouble(objValue))
            End If
            If TypeOf objValue Is Single Then
                Return ToSQL(Convert.ToDecimal(objValue))
            End If
            ' Dates use the full date-and-time form, not ToSQL_Date.
            If TypeOf objValue Is DateTime Then
                Return ToSQL(Convert.ToDateTime(objValue))
            End If
            If TypeOf objValue Is Boolean Then
                Return ToSQL(Convert.ToBoolean(objValue))
            End If
            If TypeOf objValue Is String Then
                Return ToSQL(objValue.ToString())
            End If
            Return "NULL"
        End Function
        Public Function ConvertToType(objValue As Object) As String
            ' Unlike ConvertToSQL, null cases return Nothing rather than the text NULL, and values
            ' come back without quotes or CONVERT; CStr follows the current culture, so decimals
            ' can keep a comma and dates use the local format.
            If objValue Is Nothing Then
                Return Nothing
            End If
            If objValue Is DBNull.Value Then
                Return Nothing
            End If
            If TypeOf objValue Is Integer Then
                Return CStr(Convert.ToInt32(objValue))
            End If
            If TypeOf objValue Is Decimal Then
                Return CStr(Convert.ToDecimal(objValue))
            End If
            If TypeOf objValue Is Int64 Then
                Return CStr(Convert.ToDecimal(objValue))
            End If
            If TypeOf objValue Is Double Then
                Return CStr(Convert.ToDouble(objValue))
            End If
            If TypeOf objValue Is Single Then
                Return CStr(Convert.ToDecimal(objValue))
            End If
            If TypeOf objValue Is DateTime Then
                Return CStr(Convert.ToDateTime(objValue))
            End If
            If TypeOf objValue Is Boolean Then
                Return CStr(Convert.ToBoolean(objValue))
            End If
            If TypeOf objValue Is String Then
                Return objValue.ToString()
            End If
            ' Unlisted types give Nothing, the same result as the null cases.
            Return Nothing
        End Function

    End Module

End Namespace
