' Renders one AiQueryFilter as parenthesised SQL predicate text for a column expression the caller
' supplies, writing values inline as literals. RenderPredicate picks the shape by operator, checks
' that the required values are present, and passes each value to RenderLiteral. RenderLiteral
' formats by column type: numbers and dates are parsed and re-emitted in fixed invariant formats,
' and everything else becomes an N'' string with quotes doubled. Every check throws
' ArgumentException, so the caller gets either a complete predicate or an exception.
Imports System.Globalization

Friend Class C_AI_SqlLiteral

    ''' <summary>
    ''' pColumnExpr is inserted verbatim; only values are escaped or reparsed.
    ''' </summary>
    Public Shared Function RenderPredicate(pColumnExpr As String, pTypOfField As String, pFilter As AiQueryFilter) As String
        Select Case pFilter.Op
            Case "isNull"
                Return $"({pColumnExpr} IS NULL)"
            Case "isNotNull"
                Return $"({pColumnExpr} IS NOT NULL)"
            Case "eq", "ne", "gt", "gte", "lt", "lte"
                RequireValue(pFilter, "value")
                Dim mOp = OperatorSql(pFilter.Op)
                Return $"({pColumnExpr} {mOp} {RenderLiteral(pTypOfField, pFilter.Value)})"
            Case "contains"
                RequireValue(pFilter, "value")
                ' Only text columns may use LIKE; the ESCAPE clause names the backslash that
                ' EscapeLike puts before wildcard characters.
                RequireText(pTypOfField, pFilter.Op)
                Return $"({pColumnExpr} LIKE N'%{EscapeLike(pFilter.Value)}%' ESCAPE '\')"
            Case "startsWith"
                RequireValue(pFilter, "value")
                RequireText(pTypOfField, pFilter.Op)
                Return $"({pColumnExpr} LIKE N'{EscapeLike(pFilter.Value)}%' ESCAPE '\')"
            Case "between"
                RequireValue(pFilter, "value")
                If String.IsNullOrEmpty(pFilter.Value2) Then
                    Throw New ArgumentException("between: value2 fehlt")
                End If
                Return $"({pColumnExpr} BETWEEN {RenderLiteral(pTypOfField, pFilter.Value)} " &
                       $"AND {RenderLiteral(pTypOfField, pFilter.Value2)})"
            Case "in"
                ' An empty list is rejected because IN () is not valid SQL. Each value is
                ' formatted by column type, so one unparsable entry fails the whole filter.
                If pFilter.Values Is Nothing OrElse pFilter.Values.Count = 0 Then
                    Throw New ArgumentException("in: values fehlt oder ist leer")
                End If
                If pFilter.Values.Count > 50 Then
                    Throw New ArgumentException("in: maximal 50 Werte erlaubt")
                End If
                Dim mParts = pFilter.Values.Select(Function(v) RenderLiteral(pTypOfField, v))
                Return $"({pColumnExpr} IN ({String.Join(", ", mParts)}))"
            Case Else
                Throw New ArgumentException($"Unbekannter Operator '{pFilter.Op}'")
        End Select
    End Function

    Private Shared Function OperatorSql(pOp As String) As String
        Select Case pOp
            Case "eq" : Return "="
            Case "ne" : Return "<>"
            Case "gt" : Return ">"
            Case "gte" : Return ">="
            Case "lt" : Return "<"
            Case "lte" : Return "<="
            Case Else : Throw New ArgumentException($"Unbekannter Operator '{pOp}'")
        End Select
    End Function

    Private Shared Sub RequireValue(pFilter As AiQueryFilter, pFieldName As String)
        ' An empty string counts as missing, so eq with value "" is rejected instead of matching
        ' empty text.
        If String.IsNullOrEmpty(pFilter.Value) Then
            Throw New ArgumentException($"{pFilter.Op}: {pFieldName} fehlt")
        End If
    End Sub

    Private Shared Sub RequireText(pTypOfField As String, pOp As String)
        If pTypOfField <> "text" Then
            Throw New ArgumentException($"{pOp}: nur für Textspalten erlaubt (Spaltentyp: {pTypOfField})")
        End If
    End Sub

    Public Shared Function RenderLiteral(pTypOfField As String, pRawValue As String) As String
        Select Case pTypOfField
            Case "numeric"
                Dim mNum As Decimal
                ' NumberStyles.Number accepts a sign, a decimal point and comma group separators,
                ' so "1,234.50" parses and is emitted as 1234.50.
                If Not Decimal.TryParse(pRawValue, NumberStyles.Number, CultureInfo.InvariantCulture, mNum) Then
                    Throw New ArgumentException($"Ungültiger Zahlenwert: '{pRawValue}' (Format: 1234.56)")
                End If
                Return mNum.ToString(CultureInfo.InvariantCulture)
            Case "date"
                ' The date type drops any time part of the input and renders the day as an
                ' unseparated yyyyMMdd string literal.
                Return $"'{ParseDate(pRawValue).ToString("yyyyMMdd", CultureInfo.InvariantCulture)}'"
            Case "datetime"
                Return $"'{ParseDate(pRawValue).ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)}'"
            Case Else
                Return $"N'{EscapeText(pRawValue)}'"
        End Select
    End Function

    Private Shared Function ParseDate(pRawValue As String) As Date
        Dim mFormats() As String = {"yyyy-MM-dd", "yyyy-MM-dd HH:mm", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss"}
        Dim mDate As Date
        ' Only these four exact patterns are accepted, so single-digit months or days, surrounding
        ' spaces or a zone suffix fail.
        If Date.TryParseExact(pRawValue, mFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, mDate) Then
            Return mDate
        End If
        Throw New ArgumentException($"Ungültiges Datum: '{pRawValue}' (Format: yyyy-MM-dd oder yyyy-MM-dd HH:mm)")
    End Function

    Private Shared Function EscapeText(pValue As String) As String
        Return pValue.Replace("'", "''")
    End Function

    Private Shared Function EscapeLike(pValue As String) As String
        ' The backslash is doubled first so the escapes added for [, % and _ are not escaped
        ' again, and quotes are doubled last for the N'' literal; for example, 50%_a'b becomes
        ' 50\%\_a''b.
        Return pValue.Replace("\", "\\").Replace("[", "\[").Replace("%", "\%").Replace("_", "\_").Replace("'", "''")
    End Function

End Class
