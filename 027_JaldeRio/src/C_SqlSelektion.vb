' Turns a stored selection string into a SQL WHERE condition and extends the FROM clause with the
' joins that the referenced columns need. The selection is a semicolon-separated list of tokens:
' "OR", parentheses, and field conditions of the form columnId|operatorCode|value. ReCode splits
' each condition, and ParseToSQL maps the column through the GenModule given to the constructor
' and the operator through the shared code table. Literals are then formatted by column type.
' ParseModelToSQL first loads the selection text from the MODELS table, and both return a (FROM,
' WHERE) pair.
Imports JaldeRio.DALLgen

Public Class C_SqlSelektion
    Private moduleGen As GenModule
    Private Class OperatorDef
        Public Property Sql As String
        Public Property Text As String
    End Class
    ''' <summary>
    ''' Operator codes as they are stored in selection strings. Sql is what goes into the query and
    ''' Text is a display label. Codes 9 and 10 take no value.
    ''' </summary>
    Private Shared ReadOnly _operators As New Dictionary(Of Integer, OperatorDef) From {
                {1, New OperatorDef With {.Sql = "=", .Text = "="}},
                {2, New OperatorDef With {.Sql = ">", .Text = ">"}},
                {3, New OperatorDef With {.Sql = "<", .Text = "<"}},
                {4, New OperatorDef With {.Sql = ">=", .Text = ">="}},
                {5, New OperatorDef With {.Sql = "<=", .Text = "<="}},
                {6, New OperatorDef With {.Sql = "<>", .Text = "<>"}},
                {7, New OperatorDef With {.Sql = "LIKE", .Text = "LIKE"}},
                {8, New OperatorDef With {.Sql = "IN", .Text = "IN"}},
                {9, New OperatorDef With {.Sql = "IS NULL", .Text = "ist leer"}},
                {10, New OperatorDef With {.Sql = "IS NOT NULL", .Text = "ist nicht leer"}}
            }
    ''' <summary>
    ''' Unknown codes return Nothing, which OperatorCode and OperatorText turn into an empty string.
    ''' </summary>
    Private Shared Function GetOperator(intKod As Integer) As OperatorDef
        If _operators.ContainsKey(intKod) Then
            Return _operators(intKod)
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function OperatorCode(ByVal intKod As Integer) As String
        Dim op As OperatorDef = GetOperator(intKod)
        If op Is Nothing Then Return ""
        Return op.Sql
    End Function
    Public Shared Function OperatorText(ByVal intKod As Integer) As String
        Dim op As OperatorDef = GetOperator(intKod)
        If op Is Nothing Then Return ""
        Return op.Text
    End Function
    Public Sub New(pModule As String)
        moduleGen = GenModuleRegistry.GetModule(pModule, Nothing)
    End Sub
    Public Sub New(pModuleGen As GenModule)
        moduleGen = pModuleGen
    End Sub

    ''' <summary>
    ''' Worked example: "5|1|abc;OR;6|9" gives "&lt;col5&gt; = 'abc' OR &lt;col6&gt; IS NULL". With
    ''' pMainWhere "X=1" the returned WHERE is "(X=1) AND (&lt;col5&gt; = 'abc' OR &lt;col6&gt; IS
    ''' NULL)". Conditions are joined with AND unless the text so far ends in " OR " or "(".
    ''' </summary>
    Public Function ParseToSQL(ByVal pSelectionSQL As String,
        ByVal pMainFROM As String, ByVal pMainWhere As String) As (String, String)

        Dim sqlMainFROM As String = pMainFROM
        Dim sqlMainWhere As String = pMainWhere

        Dim arrSE() As String = Strings.Split(pSelectionSQL, ";")
        Dim iFieldID As Integer = 0, intOperator As Integer = 0, sValue As String = "", sSelSQL As String = ""
        Dim sSQLField As String = ""
        For i = 0 To UBound(arrSE)
            sSQLField = ""
            Dim parsed = ReCode(arrSE(i))
            iFieldID = parsed.Item1
            intOperator = parsed.Item2
            sValue = parsed.Item3
            If arrSE(i) = "OR" Then
                sSelSQL &= " OR "
            ElseIf Mid(arrSE(i), 1, 1) = ")" Or Mid(arrSE(i), 1, 1) = "(" Then
                ' A parenthesis is appended bare at the start, right after " OR ", or when it is a
                ' closing one. An opening one also stays bare after another "(", and in every
                ' other case it is preceded by " AND ".
                If sSelSQL = "" Or Right(sSelSQL, 4) = " OR " Or Mid(arrSE(i), 1, 1) = ")" Then
                    sSelSQL &= arrSE(i)
                ElseIf Right(Trim(sSelSQL), 1) = "(" AndAlso arrSE(i) = "(" Then
                    sSelSQL &= arrSE(i)
                Else
                    sSelSQL &= " AND " & arrSE(i)
                End If
            ElseIf iFieldID <> 0 And intOperator <> 0 Then
                Dim thisModCol As GenColumn = moduleGen.GetColumn(iFieldID)
                If intOperator = 9 Or intOperator = 10 Then
                    sValue = ""
                    sSQLField = moduleGen.GetColumnSQL(iFieldID, False, False)
                Else
                    sSQLField = moduleGen.GetColumnSQL(iFieldID, False, False)

                    Select Case thisModCol.TypOfField
                        Case "date", "datetime"

                            ' An empty date value clears the field expression, so no condition is
                            ' written, but the column's join is still added below.
                            If sValue = "" Then sSQLField = "" : Exit Select
                            ' A plain number is read as a day offset from today. "-3" gives
                            ' CONVERT(datetime, '<today>', 104)-3 and "5" gives the same with +5,
                            ' relying on SQL Server adding days to a datetime. Any other text is
                            ' quoted and read with style 104 (dd.mm.yyyy).
                            If IsNumeric(sValue) And Not IsDate(sValue) Then
                                sValue = "CONVERT(datetime, '" & Format(Today, "dd.MM.yyyy") & "', 104)" &
                                    IIf(InStr(sValue, "-") = 0, "+", "") & sValue
                            Else
                                sValue = String.Format("CONVERT(datetime, '{0}', 104)", Replace(sValue, "'", "''"))
                            End If 'Code to convert date according sql server (syntax)

                        Case "numeric"
                            If sValue = "" Then sSQLField = "" : Exit Select
                            ' In an IN list, commas separate the items, so decimal commas cannot
                            ' be used here. "1, 2,x" becomes (1,2,'x'): empty items are dropped
                            ' and anything that is not a plain number is quoted.
                            If OperatorCode(intOperator) = "IN" Then
                                Dim arrNumIN() As String = Strings.Split(sValue, ",")
                                sValue = ""
                                For j As Integer = 0 To UBound(arrNumIN)
                                    If Trim(arrNumIN(j)) <> "" Then
                                        sValue &= IIf(sValue = "", "", ",") & NumericLiteral(arrNumIN(j))
                                    End If
                                Next
                                sValue = "(" & sValue & ")"
                            Else
                                ' Outside IN, a decimal comma is turned into a point first, so
                                ' "3,5" is written as 3.5.
                                sValue = NumericLiteral(Replace(sValue, ",", "."))  ' For IZKAUSMER OK , one problem GLOBPAR($UNT$)
                            End If

                        Case Else
                            ' Text IN lists are trimmed, empty items are dropped and quotes are
                            ' doubled. Each comma then becomes a quote-comma-quote boundary, so
                            ' "a, b,c" gives ('a','b','c').
                            If OperatorCode(intOperator) = "IN" Then
                                Dim arrIN() As String = Strings.Split(sValue, ",")
                                sValue = ""
                                For j As Integer = 0 To UBound(arrIN)
                                    If Trim(arrIN(j)) <> "" Then
                                        sValue &= IIf(sValue = "", "", ",") & Trim(arrIN(j))
                                    End If
                                Next
                                ' 17.11.2020 labojums , kad WERE IN ('135114','135121','135122')
                                sValue = "(" & Replace("'" & Replace(sValue, "'", "''") & "'", ",", "','") & ")"
                            Else
                                Dim v As String = sValue.ToLower

                                ' The words true and false, in any case, are looked up in
                                ' INFORMATION_SCHEMA. The column expression is split on "." into
                                ' table and column name, so this expects the form Table.Column.
                                ' For a bit column the words become 1 or 0, and otherwise they are
                                ' quoted as text.
                                If v = True.ToString.ToLower OrElse v = False.ToString.ToLower Then
                                    Dim falsefield As String = sSQLField

                                    Dim dtc As DataTable = C_Data.Table("SELECT DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS IC WHERE TABLE_NAME = '" & Strings.Split(falsefield, ".")(0) & "' and COLUMN_NAME = '" & Strings.Split(falsefield, ".")(1) & "'")
                                    If dtc.Rows.Count <> 0 AndAlso dtc.Rows(0).Item(0).ToString = "bit" Then
                                        Select Case sValue.ToLower
                                            Case True.ToString.ToLower
                                                sValue = 1
                                            Case False.ToString.ToLower
                                                sValue = 0
                                        End Select
                                    Else
                                        sValue = "'" & Replace(sValue, "'", "''") & "'"
                                    End If
                                    dtc = Nothing
                                Else
                                    sValue = "'" & Replace(sValue, "'", "''") & "'"
                                End If
                            End If
                    End Select
                End If
                ' Runs for every field condition, including those whose value was empty, so the
                ' FROM clause gains the column's join either way. Calls accumulate joins across
                ' the loop.
                sqlMainFROM = moduleGen.GetFromSQL(iFieldID, sqlMainFROM)
                If sSQLField <> "" Then
                    If sSelSQL <> "" AndAlso Right(sSelSQL, 4) <> " OR " AndAlso Right(sSelSQL, 1) <> "(" Then sSelSQL &= " AND "
                    ' For datetime columns the stored value is formatted to whole seconds and
                    ' converted back with style 120 before the comparison.
                    If thisModCol.TypOfField = "datetime" Then
                        sSelSQL &= "CONVERT(DATETIME, FORMAT(" & sSQLField & ",'yyyy-MM-dd HH:mm:ss'), 120) " & OperatorCode(intOperator) & If(sValue = "", "", " " & sValue)
                    Else
                        sSelSQL &= sSQLField & " " & OperatorCode(intOperator) & IIf(sValue = "", "", " " & sValue)
                    End If
                End If
            End If
        Next i

        ' The caller's WHERE and the selection are each wrapped in parentheses, so an OR inside
        ' either one cannot loosen the other.
        If sSelSQL <> "" Then
            If sqlMainWhere = "" Then
                sqlMainWhere = sSelSQL
            Else
                sqlMainWhere = $"({sqlMainWhere}) AND ({sSelSQL})"
            End If
        End If
        Return (sqlMainFROM, sqlMainWhere)
    End Function
    ''' <summary>
    ''' When no MODELS row has this ID, the FROM and WHERE inputs are returned unchanged.
    ''' </summary>
    Public Function ParseModelToSQL(pModelId As Integer, pMainFROM As String, pMainWhere As String) As (String, String)
        Dim tModel As DataTable = C_Data.Table("SELECT MODELS.MODEL FROM MODELS WHERE ID =" & pModelId)
        If tModel.Rows.Count > 0 Then
            Return ParseToSQL(tModel.Rows(0).Item("MODEL").ToString, pMainFROM, pMainWhere)
        Else
            tModel = Nothing
            Return (pMainFROM, pMainWhere)
        End If
    End Function
    ''' <summary>
    ''' Accepts only an optional sign, digits and a decimal point, read with the invariant culture,
    ''' so thousands separators, exponents and commas fail. A valid number comes back as its trimmed
    ''' text and anything else as a quoted string with doubled quotes. For example "12.5" stays 12.5
    ''' and "1e3" becomes '1e3'.
    ''' </summary>
    Private Shared Function NumericLiteral(ByVal sItem As String) As String
        Dim sTrim As String = Trim(sItem)
        Dim d As Decimal
        If Decimal.TryParse(sTrim, Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint,
                            Globalization.CultureInfo.InvariantCulture, d) Then
            Return sTrim
        End If
        Return "'" & Replace(sTrim, "'", "''") & "'"
    End Function
    ''' <summary>
    ''' Only tokens that are neither "OR" nor a parenthesis and that contain "|" are split. The
    ''' first part is converted implicitly to Integer, and the operator is read only when it is
    ''' numeric. The value is the third part unless the operator is 9 or 10, so "7|8|a,b" gives (7,
    ''' 8, "a,b").
    ''' </summary>
    Private Shared Function ReCode(ByVal strRow As String) As (ModColID As Integer, intOperator As Integer, sValue As String)
        Dim iFieldID As Integer = 0, intOperator As Integer = 0, sValue As String = ""

        If Not (strRow = "OR" OrElse (Mid(strRow, 1, 1) = "(" Or Mid(strRow, 1, 1) = ")")) AndAlso InStr(strRow, "|") <> 0 Then
            Dim arrA() As String = Strings.Split(strRow, "|")
            iFieldID = arrA(0)
            If UBound(arrA) >= 1 AndAlso IsNumeric(arrA(1)) Then
                intOperator = arrA(1)
                Select Case intOperator
                    Case 9, 10
                        sValue = ""
                    Case Else
                        If UBound(arrA) >= 2 Then sValue = arrA(2)
                End Select

            End If
        End If
        Return (iFieldID, intOperator, sValue)
    End Function
End Class
