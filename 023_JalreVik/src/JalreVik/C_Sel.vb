' Translates a stored selection into a SQL WHERE fragment and into readable German text. The
' selection is a semicolon-separated list of tokens, each either OR, a bracket token, or a
' condition of the form field|operator|value. ReCode splits a condition, OperatorCode and
' OperatorText map operator numbers 1 to 10, and TypOfField classifies the field by its format.
' KonvToSQL walks the tokens in order, converts each value to a SQL literal by field type, extends
' the caller's FROM through C_Gen.GetFrom and merges the result into the caller's WHERE.
' KonvToText walks the same tokens but looks up captions in the given module configuration and
' skips brackets.
Namespace WfpNGgen
Public Class C_Sel
    ' <summary>reCode operator kod to text
    ' <para>http://www.w3schools.com/sql/sql_quickref.asp</para>
    Public Shared ReadOnly Property OperatorCode(ByVal intKod As Integer) As String
        Get
            ' Codes 1 to 10 map to SQL operators; any other code yields an empty string, and
            ' callers compare the result with "IN" to choose list handling.
            Select Case intKod
                Case 1 : Return "="
                Case 2 : Return ">"
                Case 3 : Return "<"
                Case 4 : Return ">="
                Case 5 : Return "<="
                Case 6 : Return "<>"
                Case 7 : Return "LIKE"
                Case 8 : Return "IN"
                Case 9 : Return "IS NULL"
                Case 10 : Return "IS NOT NULL"
                Case Else : Return ""
            End Select
        End Get
    End Property

    ' <summary>reCode operator kod to text
    ' <para>http://www.w3schools.com/sql/sql_quickref.asp</para>
    Public Shared ReadOnly Property OperatorText(ByVal intKod As Integer) As String
        Get
            ' Uses the same numbering as OperatorCode so a stored code means the same comparison
            ' in SQL and in text; only 9 and 10 differ, shown as German phrases instead of IS NULL
            ' / IS NOT NULL.
            Select Case intKod
                Case 1 : Return "="
                Case 2 : Return ">"
                Case 3 : Return "<"
                Case 4 : Return ">="
                Case 5 : Return "<="
                Case 6 : Return "<>"
                Case 7 : Return "LIKE"
                Case 8 : Return "IN"
                Case 9 : Return "ist leer"
                Case 10 : Return "ist nicht leer"
                Case Else : Return ""
            End Select
        End Get
    End Property

    ' <summary>Select
    ' <para>ComboTypFill</para>
    ' <para>SelectionSQL</para>
    ' <para>strFROM - out</para>
    ' <para>strWhere - out</para>
    Public Shared Sub KonvToSQL(ByVal SelectionSQL As String, ByVal ComboTypFill As String, ByRef strFROM As String, ByRef strWhere As String)
        ' -- variables
        Dim i As Integer

        ' -- reCode
        Dim TypGena As String = C_Gen.TypGen(ComboTypFill)
        ' An empty selection splits to one empty token, which ReCode leaves at field 0 and
        ' operator 0, so nothing is added and strWhere stays unchanged.
        Dim strArray() As String = Split(SelectionSQL, ";")
        Dim id_field As Integer = 0
        Dim id_operator As Integer = 0
        Dim strAdd As String = ""
        Dim strWHEREpart As String = ""
        For i = 0 To UBound(strArray)
            ' ReCode resets id_field, id_operator and strAdd for every token, so values from a
            ' previous condition do not carry into OR or bracket tokens.
            ReCode(strArray(i), id_field, id_operator, strAdd)

            If strArray(i) = "OR" Then
                strWHEREpart = strWHEREpart & " OR "

            ElseIf Mid(strArray(i), 1, 1) = ")" Or Mid(strArray(i), 1, 1) = "(" Then
                ' Only the bracket characters of the token are kept, e.g. "((x" becomes "((".
                Dim strBracket As String = BracketsOnly(strArray(i))
                ' Opening brackets get no AND at the start or after OR, and closing brackets are
                ' always appended directly, so "5|1|a;(" yields "col = 'a' AND (".
                If strWHEREpart = "" Or Right(strWHEREpart, 4) = " OR " Or Mid(strArray(i), 1, 1) = ")" Then
                    strWHEREpart = strWHEREpart & strBracket
                ElseIf Right(Trim(strWHEREpart), 1) = "(" AndAlso Mid(strArray(i), 1, 1) = "(" Then
                    strWHEREpart = strWHEREpart & strBracket
                Else
                    strWHEREpart = strWHEREpart & " AND " & strBracket
                End If

            ElseIf id_field <> 0 And id_operator <> 0 Then
                ' IS NULL and IS NOT NULL take no value; the operator text stands alone in the
                ' condition.
                If id_operator = 9 Or id_operator = 10 Then
                    strAdd = ""
                Else
                    Dim subType As String = TypOfField(TypGena, id_field)
                    Select Case subType
                        Case "date"
                            ' A plain number that is not a date is a day offset from today, so
                            ' "-3" becomes DATEADD(day, -3, CONVERT(date, '<today>', 104));
                            ' anything else is read as a dd.mm.yyyy date with quotes doubled,
                            ' matching SQL Server style 104.
                            If strAdd = "" Then
                                ' nothing
                            ElseIf IsNumeric(strAdd) And Not IsDate(strAdd) Then
                                strAdd = "DATEADD(day, " & strAdd & ", " & "CONVERT(date, '" & Format(Today, "dd.MM.yyyy") & "', 104))"
                            Else
                                strAdd = $"CONVERT(date, '{Replace(strAdd, "'", "''")}', 104)"
                            End If
                        Case "datetime"
                            If strAdd = "" Then
                                ' nothing
                            ElseIf IsNumeric(strAdd) And Not IsDate(strAdd) Then
                                ' Datetime offsets are added as days to today's midnight; a "+" is
                                ' inserted only when the value has no minus sign, so "2" gives
                                ' "...104)+2" and "-2" gives "...104)-2".
                                strAdd = "CONVERT(datetime, " & "'" & Format(Today, "dd.MM.yyyy") & "', 104)" & IIf(InStr(strAdd, "-") = 0, "+", "") & strAdd
                            Else
                                strAdd = $"CONVERT(datetime, '{Replace(strAdd, "'", "''")}', 104)"
                            End If
                        Case "numeric"
                            If strAdd = "" Then
                                ' nothing
                            ElseIf OperatorCode(id_operator) = "IN" Then
                                ' Each list element that is not numeric becomes NULL, so "1,x,2"
                                ' yields "(1,NULL,2)".
                                Dim numArr As String() = Split(strAdd, ",")
                                For k As Integer = 0 To UBound(numArr)
                                    If Not IsNumeric(numArr(k)) Then numArr(k) = "NULL"
                                Next
                                strAdd = "(" & Join(numArr, ",") & ")"
                            ElseIf IsNumeric(strAdd) Then
                                ' A decimal comma becomes a point for SQL, e.g. "1,5" becomes
                                ' "1.5" when IsNumeric accepts it under the current culture.
                                strAdd = Replace(strAdd, ",", ".")
                            Else
                                ' Non-numeric input on a numeric field is passed as a quoted
                                ' string with single quotes doubled.
                                strAdd = "'" & Replace(strAdd, "'", "''") & "'"
                            End If
                        Case Else
                            Dim LowerStrAdd = strAdd.ToLower()
                            If OperatorCode(id_operator) = "IN" Then
                                ' Items are trimmed and empty ones dropped, then quotes are
                                ' doubled and each comma becomes "','", so " a, b,,c" ends as
                                ' ('a','b','c').
                                Dim listArr As String() = Split(strAdd, ",")
                                strAdd = ""
                                For j As Integer = 0 To UBound(listArr)
                                    If Trim(listArr(j)) <> "" Then
                                        strAdd = strAdd & IIf(strAdd = "", "", ",") & Trim(listArr(j))
                                    End If
                                Next
                                strAdd = "(" & Replace("'" & Replace(strAdd, "'", "''") & "'", ",", "','") & ")"

                            ElseIf LowerStrAdd <> True.ToString.ToLower AndAlso LowerStrAdd <> False.ToString.ToLower Then
                                strAdd = "'" & Replace(strAdd, "'", "''") & "'"
                            Else
                                ' For true/false the column's SQL type is read from
                                ' INFORMATION_SCHEMA using the table and column parts of
                                ' GetColumn's result split at dots; a bit column gets 1 or 0, any
                                ' other type or a missing row keeps the quoted text.
                                Dim ColField As String = C_Gen.GetColumn(TypGena, id_field, False, False)
                                Dim resultDT = DorlaVex.C_Data.Table("SELECT DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS IC WHERE TABLE_NAME = '" & Split(ColField, ".")(0) & "' and COLUMN_NAME = '" & Split(ColField, ".")(1) & "'")
                                If resultDT.Rows.Count <> 0 Then
                                    If (resultDT.Rows(0)(0).ToString = "bit") Then
                                        Dim lowerStr = strAdd.ToLower
                                        Select Case lowerStr
                                            ' The integer becomes "1" or "0" by implicit
                                            ' conversion because strAdd is a String.
                                            Case True.ToString.ToLower() : strAdd = 1
                                            Case False.ToString.ToLower() : strAdd = 0
                                        End Select
                                    Else
                                        strAdd = "'" & Replace(strAdd, "'", "''") & "'"
                                    End If
                                Else
                                    strAdd = "'" & Replace(strAdd, "'", "''") & "'"
                                End If
                                resultDT = Nothing
                            End If
                    End Select
                End If

                ' The current FROM is passed in and replaced by GetFrom's result, so each
                ' condition's field can extend the joins built for earlier ones.
                strFROM = C_Gen.GetFrom(TypGena, id_field, strFROM)

                ' Conditions are joined with AND unless the fragment is empty or ends with OR or
                ' an opening bracket; after a closing bracket AND is added.
                If strWHEREpart <> "" AndAlso Right(strWHEREpart, 4) <> " OR " AndAlso Right(strWHEREpart, 1) <> "(" Then
                    strWHEREpart = strWHEREpart & " AND "
                End If

                ' The condition is written only when GetColumn resolves a column name for the
                ' field.
                If C_Gen.GetColumn(TypGena, id_field, False, False, "") <> "" Then
                    Select Case TypOfField(TypGena, id_field)
                        Case "date"
                            ' Date columns are cast to DATE so the time of day does not affect
                            ' comparison with the converted date value.
                            strWHEREpart = strWHEREpart & $"CONVERT(DATE, {C_Gen.GetColumn(TypGena, id_field, False, False, "")}) {OperatorCode(id_operator)}" & IIf(strAdd = "", "", " " & strAdd)
                        Case "datetime"
                            ' Datetime columns are formatted and re-read with style 120
                            ' (yyyy-mm-dd hh:mi:ss) to give a DATETIME for the comparison.
                            strWHEREpart = strWHEREpart & $"CONVERT(DATETIME, FORMAT({C_Gen.GetColumn(TypGena, id_field, False, False, "")},'yyyy-MM-dd HH:mm:ss'), 120) {OperatorCode(id_operator)}" & IIf(strAdd = "", "", " " & strAdd)
                        Case Else
                            strWHEREpart = strWHEREpart & C_Gen.GetColumn(TypGena, id_field, False, False, "") & " " & OperatorCode(id_operator) & IIf(strAdd = "", "", " " & strAdd)
                    End Select
                End If
            End If
        Next

        ' -- storage
        If strWHEREpart <> "" Then
            ' An existing WHERE is kept and combined as "(old) AND (new)", so an OR inside the new
            ' fragment does not bind across it.
            If strWhere = "" Then
                strWhere = strWHEREpart
            Else
                strWhere = String.Format("({0}) AND ({1})", strWhere, strWHEREpart)
            End If
        End If
    End Sub

    ' <summary>SELECTion konverting do SQL formatu
    ' <para>SelectionSQL</para>
    ' <para>return SELECTion</para>
    Public Shared Function KonvToText(SelectionSQL As String, ByRef cmb As CalbeTra.ModuleConfig) As String
        ' <summary> split rows
        Dim strArray() As String = Split(SelectionSQL, ";")

        Dim id_field As Integer = 0
        Dim id_operator As Integer = 0
        Dim strAdd As String = ""
        Dim strSelection As String = ""
        For i As Integer = 0 To UBound(strArray)
            ReCode(strArray(i), id_field, id_operator, strAdd)
            ' Bracket tokens leave ReCode's outputs at zero and add nothing here, so the text
            ' shows only conditions joined by ODER or UND.
            If strArray(i) = "OR" Then
                strSelection = strSelection & " ODER "
            ElseIf id_field <> 0 And id_operator <> 0 Then
                ' Caption stays "???" when no configured column's ColumnID, compared numerically
                ' via CDbl, equals the field id.
                Dim caption As String = "???"
                For k As Integer = 0 To cmb.Columns.Count - 1
                    If CDbl(cmb.Columns(k).ColumnID.ToString()) = id_field Then
                        caption = cmb.Columns(k).Caption.ToString()
                        Exit For
                    End If
                Next
                strSelection = strSelection & IIf(strSelection = "" Or Right(strSelection, 6) = " ODER ", "", " UND ") & caption & " " & OperatorText(id_operator)
                ' IN values get a space after each comma and are wrapped in brackets, e.g. "a,b"
                ' shows as "(a, b)".
                If OperatorText(id_operator) = "IN" Then
                    strSelection = strSelection & IIf(strAdd = "", "", " (" & Replace(strAdd, ",", ", ") & ")")
                Else
                    strSelection = strSelection & IIf(strAdd = "", "", " " & strAdd)
                End If
            End If
        Next

        Return strSelection
    End Function

    ' <summary> ziskanie hodnot z riadku SELECTion - vrati id_field, id_operator, pridavaju hodnotu
    ' <para>strRow = riadok selektu</para>
    ' <para>Id_Field = rozkodovane Id_Field</para>
    ' <para>ID_Operator = rozkodovane Id_Operator"</para>
    ' <para>addValue = Predana hodnota na porovnanie</para>
    Public Shared Sub ReCode(ByVal strRow As String, ByRef Id_Field As Integer, ByRef ID_Operator As Integer, ByRef addValue As String)
        ' -- init
        Id_Field = 0
        ID_Operator = 0
        addValue = ""

        ' OR and bracket tokens carry no field; returning here leaves all outputs at 0 and empty.
        If strRow = "OR" _
          OrElse (Mid(strRow, 1, 1) = "(" Or Mid(strRow, 1, 1) = ")") Then
            Exit Sub
        End If

        ' <summary> test na obsah |
        If InStr(strRow, "|") = 0 Then
            Exit Sub
        End If

        ' Only the first three parts are read, so a value containing "|" is cut at it; the field
        ' part must convert with CInt.
        Dim strArray() As String = Split(strRow, "|")

        ' -- Id_Field
        Id_Field = CInt(strArray(0))

        ' -- ID_Operator
        If UBound(strArray) >= 1 Then
            ' A non-numeric operator leaves ID_Operator at 0, so callers skip the token even with
            ' a valid field.
            If IsNumeric(strArray(1)) Then
                ID_Operator = CInt(strArray(1))

                ' -- addValue
                Select Case ID_Operator
                    ' Null tests take no value; any third part is ignored.
                    Case 9, 10 ' <---- IS NULL, IS NOT NULL
                    Case Else
                        If UBound(strArray) >= 2 Then addValue = strArray(2)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips everything but brackets from a bracket token, keeping their order and count.
    ''' </summary>
    Private Shared Function BracketsOnly(ByVal strToken As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In strToken
            If c = "("c OrElse c = ")"c Then sb.Append(c)
        Next
        Return sb.ToString()
    End Function

    ' <summary> Returns the subtype of a Selection field
    ' <para>TypGen Text Definition of generator type (OBJ / DOC /'PPL /ORG"</para>
    ' <para>Id_Field Kod zaznamu v generatore pre subprocesy</para>
    Public Shared Function TypOfField(TypGen As String, Id_Field As Integer) As String
        ' -- init
        Dim strField As String = ""
        ' GetColumn is called for the format text it writes to strField, not for its return value.
        C_Gen.GetColumn(TypGen, Id_Field, False, False, strField)

        ' Any "0" in the format marks a number field (e.g. "0.00"); the two exact date masks,
        ' compared case-insensitively, mark datetime and date; everything else is text.
        If InStr(strField, "0") <> 0 Then
            Return "numeric"
        ElseIf UCase(strField) = "DD.MM.YYYY HH:MI:SS" Then
            Return "datetime"
        ElseIf UCase(strField) = "DD.MM.YYYY" Then
            Return "date"
        Else
            Return "text"
        End If
    End Function
End Class

End Namespace
