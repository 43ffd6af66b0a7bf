Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Xml


Public Class c_format

#Region "Numbers and Strings"

    ''' <summary>
    ''' convert object to string in given format
    ''' </summary>
    ''' <param name="pObject"></param>
    ''' <param name="pFormatKey"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Shared Function to_string(ByVal pObject As Object,
                                               ByVal pFormatKey As String) As String
        Dim rValue As String = ""

        ' DBNull always gives "", as does any value that fails to parse for the chosen key.
        If Not IsDBNull(pObject) Then

            If pFormatKey = "" Then
                rValue = pObject.ToString()

            ElseIf pFormatKey = "0f" Then
                'same format as 0x, but with decimals
                Dim dValue As Double
                If Double.TryParse(pObject, dValue) Then
                    rValue = String.Format(dValue, "g")
                End If

            ElseIf pFormatKey = "0x" Then
                Dim dValue As Double
                If Double.TryParse(pObject, dValue) Then
                    ' This rounds to a whole number. Example: 12.6 becomes "13".
                    rValue = Format(dValue, "0")
                End If

            ElseIf pFormatKey = "0%" Then
                Dim dValue As Double
                If Double.TryParse(pObject, dValue) Then
                    ' Percent formats multiply by 100. Example: 0.256 becomes about 26 %, and the
                    ' exact text depends on the culture.
                    rValue = dValue.ToString("p0")
                End If


            ElseIf pFormatKey = "0.0%" Then
                Dim dValue As Double
                If Double.TryParse(pObject, dValue) Then
                    rValue = dValue.ToString("p1")
                End If

            ElseIf pFormatKey = "0.00%" Then
                Dim dValue As Double
                If Double.TryParse(pObject, dValue) Then
                    rValue = dValue.ToString("p2")
                End If

            ElseIf InStr(pFormatKey, "0") Then
                Dim dValue As Double
                If Double.TryParse(pObject, dValue) Then
                    rValue = Format(dValue, pFormatKey.Replace("-", ""))
                End If

            Else
                Dim dtValue As DateTime
                If DateTime.TryParse(pObject, dtValue) Then
                    rValue = Format(dtValue, pFormatKey)
                End If
            End If
        End If

        Return rValue
    End Function

    Public Overloads Shared Function to_decimal(ByVal pValue As String,
                                                ByVal pDecimals As Integer) As Decimal
        Dim rValue As New Decimal(0)

        If pValue = "" Then
            rValue = CDec(0)

        Else
            Dim dValue As New Decimal(0)

            ' This reads the current culture's decimal separator from the formatted zero. Example:
            ' "0,0" gives ",". The input is rewritten to use that separator before CDec. Any other
            ' separator leaves the result 0. Text that is not a number makes CDec throw.
            Select Case Mid(Format(0, "0.0"), 2, 1)

                Case ","
                    dValue = CDec(Replace(pValue, ".", ","))

                Case "."
                    dValue = CDec(Replace(pValue, ",", "."))

            End Select

            If pDecimals >= 0 Then
                ' Rounding works by formatting to pDecimals places and parsing back. Example:
                ' "3,14159" with 2 becomes "3,14", then 3.14. The recursive call passes -1, so it
                ' does not recurse again.
                Dim strFormat As String = "0." & StrDup(pDecimals, "0")
                dValue = to_decimal(to_string(dValue, strFormat))
            End If
            rValue = dValue
        End If

        Return rValue
    End Function

    Public Overloads Shared Function to_decimal(ByVal pValue As String) As Decimal
        Return to_decimal(pValue, -1)
    End Function

    Public Shared Function ReplaceString(ByVal pInput As String,
                                         ByVal pFind As String,
                                         ByVal pReplace As String,
                                         ByVal pIstMatchWholeWord As Boolean) As String

        ' pFind is used as a regular expression without escaping, so characters such as "." or "("
        ' keep their regex meaning. \b limits matches to word boundaries.
        Dim lPattern As String = If(pIstMatchWholeWord, String.Format("\b{0}\b", pFind), pFind)

        Return System.Text.RegularExpressions.Regex.Replace(pInput, lPattern, pReplace)
    End Function

#End Region

#Region "Nullable"

    Public Shared Function GetNullable(Of T)(pObject As Object) As T

        ' DBNull becomes the default of T, such as 0 for Integer, and not an error.
        If Convert.IsDBNull(pObject) Then
            Return Nothing
        Else
            Return pObject
        End If
    End Function

    ''' <summary>
    ''' connvert sql-string to sql-update-string
    ''' </summary>
    ''' <param name="pStrSQLbyRef">
    ''' input: SELECT <cols...> FROM <table...> [WHERE ] [;]
    ''' output or input: UPDATE <table...> SET <COL=VALUE, ...> [WHERE ] [;]
    ''' </param>
    ''' <remarks>
    ''' the sequence of the <COL=VALUE, ...> kills the parameter values,
    ''' if parameters as subselect has the same parametername as the coloumns in update-statement
    ''' </remarks>
    Public Overloads Shared Sub to_sqlUpdate(ByRef pStrSQLbyRef As String)

        'bring SELECT <cols...> FROM <table...> [WHERE ] [;]
        'in    UPDATE <table...> SET <col=value, ...> [WHERE ] [;]
        ' pStrSQLbyRef umwandeln

        Dim strSQL As String = ""
        Dim strSET As String = ""
        Dim intK As Integer

        Dim bIstSetMode As Boolean = False
        Dim bIstValueMode As Boolean = False
        Dim bIstQuoted As Boolean = False

        'alle buchstaben durchlaufen
        For lintIndexof As Integer = 1 To Strings.Len(pStrSQLbyRef)

            'SET hier ...
            If Strings.Mid(pStrSQLbyRef, lintIndexof, 5) = " SET " Then
                bIstSetMode = True
            End If
            If bIstSetMode And Not bIstQuoted Then

                'wert fuer update-col bereits hier;
                'zu erkennen am '='
                If Strings.Mid(pStrSQLbyRef, lintIndexof, 1) = "=" Then
                    bIstValueMode = True
                    strSET = ""

                    'pruefen, ob die geoeffneten Klammern bis hier geschlossen sind
                ElseIf Strings.Mid(pStrSQLbyRef, lintIndexof, 1) = "(" Then
                    intK += 1

                ElseIf Strings.Mid(pStrSQLbyRef, lintIndexof, 1) = ")" Then
                    intK -= 1
                End If
            End If

            'Wert fuer update-col erst ab erkennung '='
            If bIstValueMode Then
                strSET &= Strings.Mid(pStrSQLbyRef, lintIndexof, 1)
                If Strings.Mid(strSET, 2).Trim = "'" Then bIstQuoted = True

                '=: pruefen, ob der sqlselect schon zu ende isr
                ' A value starting with a quote ends only at a closing quote.
                If (intK = 0 And (Not bIstQuoted Or Strings.Mid(pStrSQLbyRef, lintIndexof + 1).Trim = "" Or
                                  (Strings.Mid(pStrSQLbyRef, lintIndexof, 1) = "'" And Strings.Len(Strings.Mid(strSET, 2).Trim) > 1)) And
                                 (Strings.Mid(pStrSQLbyRef, lintIndexof + 1).Trim = "" _
                                  Or
                                  Strings.Mid(Strings.Mid(pStrSQLbyRef, lintIndexof + 1).Trim, 1, 1) = "," _
                                  Or
                                  Strings.Mid(Strings.Mid(pStrSQLbyRef, lintIndexof + 1).Trim.ToUpper, 1, 6) = "WHERE " _
                                  Or
                                  Strings.Mid(Strings.Mid(pStrSQLbyRef, lintIndexof + 1).Trim.ToUpper, 1, 5) = "FROM ")) Then
                    ' The value runs from the '=' to the end of the statement, a top-level comma,
                    ' WHERE or FROM, so its first character is the '=' and is dropped here. Commas
                    ' and keywords inside parentheses do not end it, because intK must be back at
                    ' 0.
                    Dim lstrSet As String = Strings.Mid(strSET, 2).Trim
                    If lstrSet = "" Or lstrSet = "''" Then
                        lstrSet = "NULL"
                    ElseIf Strings.Left(lstrSet, 1) <> "(" Then
                        If Strings.Left(lstrSet, 1) = "'" Then
                            ' Quotes inside a quoted value are doubled, and then the first and
                            ' last characters are cut off. Example: 'O'Brien' becomes ''O''Brien''
                            ' and then 'O''Brien'.
                            lstrSet = Replace(lstrSet, "'", "''")
                            lstrSet = Strings.Mid(lstrSet,
                                                  2,
                                                  Strings.Len(lstrSet) - 2)
                        Else
                            Dim blnIsNumeric As Boolean = False
                            If IsNumeric(lstrSet) Then
                                blnIsNumeric = True
                            Else
                                If InStr(lstrSet, ".") Then
                                    blnIsNumeric = IsNumeric(Replace(lstrSet, ".", Mid(Format(0, "0.0"), 2, 1)))
                                End If
                                If InStr(lstrSet, ",") Then
                                    blnIsNumeric = IsNumeric(Replace(lstrSet, ",", Mid(Format(0, "0.0"), 2, 1)))
                                End If
                            End If
                            If blnIsNumeric Then
                                ' A numeric value is written with a dot, whatever the culture.
                                ' Example: 1,5 becomes 1.5.
                                lstrSet = Replace(lstrSet, ",", ".")
                            End If
                        End If
                    End If
                    ' No space is added before a following comma, so the list stays "a = 1, b =
                    ' 2".
                    strSQL = strSQL & " = " & lstrSet & IIf(Mid(Strings.Mid(pStrSQLbyRef, lintIndexof + 1).Trim, 1, 1) = ",", "", " ")

                    bIstValueMode = False
                    bIstQuoted = False
                    ' After WHERE or FROM, set mode ends, so later '=' signs, as in WHERE
                    ' conditions, are copied as they are.
                    If Strings.Mid(Strings.Mid(pStrSQLbyRef, lintIndexof + 1).Trim.ToUpper, 1, 6) = "WHERE " _
                        Or
                       Strings.Mid(Strings.Mid(pStrSQLbyRef, lintIndexof + 1).Trim.ToUpper, 1, 5) = "FROM " Then
                        bIstSetMode = False
                    End If
                End If

                'wert fuer update-col erst ab erkennung '='
            Else
                strSQL &= Strings.Mid(pStrSQLbyRef, lintIndexof, 1)
            End If
        Next

        ' If the text ends with '=', " 0" is added so the statement has a value.
        If Strings.Right(strSQL.Trim, 1) = "=" Then
            strSQL &= " 0"
        End If

        pStrSQLbyRef = strSQL
    End Sub

#End Region

#Region "DATE/TIME"

    ''' <summary>
    ''' transform time from string into sql-time-format
    ''' </summary>
    ''' <param name="pStrTime">input as any string</param>
    ''' <returns>string in sql-format to use in sql-statment</returns>
    ''' <remarks>useage: to_sql("abc") = "NULL"
    ''' to_sql("") = "convert(datetime, '13:05:11', 108)">
    ''' to_sql("15:25") = "convert(datetime, '15:25:00', 108)">
    ''' to_sql("15:25:13") = "convert(datetime, '15:25:13', 108)"</remarks>
    Public Overloads Shared Function TransTime_toSQL(ByVal pStrTime As String) As String
        Dim rstrSQL As String = "NULL"
        Dim lstrTime() As String = Split(pStrTime, ":")
        ' This pads the parts to exactly three, so a missing seconds part is Nothing and not an
        ' index error, and extra parts are dropped.
        ReDim Preserve lstrTime(3 - 1)

        If pStrTime = "" Then
            lstrTime(0) = Date.Now.Hour
            lstrTime(1) = Date.Now.Minute
            lstrTime(2) = Date.Now.Second
        End If

        ' Missing or non-numeric seconds count as 0. Example: "15:25" becomes '15:25:00'.
        If Not IsNumeric(lstrTime(2)) Then lstrTime(2) = 0
        If IsNumeric(lstrTime(0)) And
            IsNumeric(lstrTime(1)) And
            IsNumeric(lstrTime(2)) Then
            ' Hours run to 23, minutes and seconds to 59. Invalid input returns the bare word
            ' NULL, which can go straight into the statement.
            If lstrTime(0) < 24 And
                lstrTime(1) < 60 And
                lstrTime(2) < 60 Then
                ' Each part is padded to two digits. Example: "5" becomes "05". Style 108 is
                ' hh:mi:ss.
                rstrSQL = String.Format("CONVERT(datetime, '{0}:{1}:{2}', 108)", Strings.Right("00" & lstrTime(0), 2), Strings.Right("00" & lstrTime(1), 2), Strings.Right("00" & lstrTime(2), 2))
            Else
                'false input
            End If
        Else
            'false input
        End If

        Return rstrSQL
    End Function

    ''' <summary>
    ''' transform date into sql-date-format
    ''' </summary>
    ''' <param name="pDate">input as date</param>
    ''' <returns>string in sql-format to use in sql-staetment</returns>
    ''' <remarks> possible sql for db-installation: SET LANGUAGE GERMAN
    ''' useage: to_sql(Now) = "CONVERT(date, '11.08.2019', 104)"></remarks>
    Public Overloads Shared Function TransDate_toSQL(ByVal pDate As Date) As String
        ' The date is written as dd.MM.yyyy and then parsed by the string overload.
        Return TransDate_toSQL(c_format.to_string(pDate, "dd.MM.yyyy"))
    End Function

    ''' <summary>
    ''' transform date from string into sql-date-format
    ''' </summary>
    ''' <param name="pStrDate">input as any string</param>
    ''' <returns>string in sql-format to use in sql-staetment</returns>
    ''' <remarks> possible sql for db-installation: SET LANGUAGE GERMAN
    ''' useage: to_sql("1.1.2020") = "CONVERT(date, '01.01.2020', 104)"
    ''' to_sql("") = "CONVERT(date, '09.11.2019', 104)"></remarks>
    Public Overloads Shared Function TransDate_toSQL(ByVal pStrDate As String) As String
        Dim rstrSQL As String = "NULL"
        Dim lstrDate() As String = Split(pStrDate, ".")
        ReDim Preserve lstrDate(3 - 1)

        ' An empty string means today.
        If pStrDate = "" Then
            lstrDate(0) = Today.Day
            lstrDate(1) = Today.Month
            lstrDate(2) = Today.Year
        End If

        If IsNumeric(lstrDate(0)) And IsNumeric(lstrDate(1)) And IsNumeric(lstrDate(2)) Then
            If lstrDate(0) <= 31 And lstrDate(1) <= 12 And lstrDate(2) <= DateTime.MaxValue.Year Then
                ' Style 104 is dd.mm.yyyy. The year is padded to four digits. Example: "20"
                ' becomes "0020".
                rstrSQL = String.Format("CONVERT(date, '{0}.{1}.{2}', 104)",
                                        Strings.Right("00" & lstrDate(0), 2),
                                        Strings.Right("00" & lstrDate(1), 2),
                                        Strings.Right("0000" & lstrDate(2), 4))
            Else
                'false input
            End If
        Else
            'false input
        End If

        Return rstrSQL
    End Function

    ''' <summary>
    ''' transform date and time into sql-datetime-format
    ''' </summary>
    ''' <param name="pDate">input as date</param>
    ''' <returns>string in sql-format to use in sql-statment</returns>
    ''' <remarks> possible sql for db-installation: SET LANGUAGE GERMAN
    ''' useage: to_sql(Now) = "CONVERT(datetime, '11.08.2019 13:05:11', 104)"></remarks>
    Public Overloads Shared Function TransDateTime_toSQL(ByVal pDate As Date) As String
        Return TransDateTime_toSQL(c_format.to_string(pDate,
                                                        "dd.MM.yyyy HH:mm:ss"))
    End Function

    ''' <summary>
    ''' transform date and time from string into sql-datetime-format
    ''' </summary>
    ''' <param name="pStrDateTime">input as any string</param>
    ''' <returns>string in sql-format to use in sql-statment</returns>
    ''' <remarks> possible sql for db-installation: SET LANGUAGE GERMAN
    ''' useage: to_sql("19.01.1998 2:13") = "CONVERT(datetime, '19.01.1998 02:13:00', 104)"
    ''' to_sql("19.01.1998 14:13:18") = "CONVERT(datetime, '19.01.1998 14:13:18', 104)"
    ''' </remarks>
    Public Overloads Shared Function TransDateTime_toSQL(ByVal pStrDateTime As String) As String

        Dim rstrSQL As String = "NULL"
        ' Only the first space separates date from time. With two spaces in a row the time part is
        ' empty and the current time is used.
        Dim lstrDateTime() As String = Split(pStrDateTime, " ")
        ReDim Preserve lstrDateTime(2 - 1)

        Dim lstrDate() As String = Split(lstrDateTime(0), ".")
        ReDim Preserve lstrDate(3 - 1)

        Dim lstrTime() As String = Split(lstrDateTime(1), ":")
        ReDim Preserve lstrTime(3 - 1)

        ' An empty date part means today, and an empty time part means the current time.
        If lstrDateTime(0) = "" Then
            lstrDate(0) = Today.Day
            lstrDate(1) = Today.Month
            lstrDate(2) = Today.Year
        End If

        If lstrDateTime(1) = "" Then
            lstrTime(0) = Date.Now.Hour
            lstrTime(1) = Date.Now.Minute
            lstrTime(2) = Date.Now.Second
        End If

        If Not IsNumeric(lstrTime(2)) Then lstrTime(2) = 0
        If IsNumeric(lstrDate(0)) And IsNumeric(lstrDate(1)) And IsNumeric(lstrDate(2)) And
            IsNumeric(lstrTime(0)) And IsNumeric(lstrTime(1)) And IsNumeric(lstrTime(2)) Then
            If lstrDate(0) <= 31 And lstrDate(1) <= 12 And lstrDate(2) <= DateTime.MaxValue.Year And
                lstrTime(0) < 24 And lstrTime(1) < 60 And lstrTime(2) < 60 Then
                rstrSQL = String.Format("CONVERT(datetime, '{0}.{1}.{2} {3}:{4}:{5}', 104)",
                                        Strings.Right("00" & lstrDate(0), 2),
                                        Strings.Right("00" & lstrDate(1), 2),
                                        Strings.Right("0000" & lstrDate(2), 4),
                                        Strings.Right("00" & lstrTime(0), 2),
                                        Strings.Right("00" & lstrTime(1), 2),
                                        Strings.Right("00" & lstrTime(2), 2))
            Else
                'false input
            End If
        Else
            'false input
        End If

        Return rstrSQL
    End Function

#End Region


#Region "Text: Controlcharacters"

    ''' <summary>
    ''' removes carriagechararcters
    ''' </summary>
    ''' <param name="pText">text with innervalues</param>
    ''' <param name="pReplaceBy">default = " "</param>
    ''' <returns></returns>
    ''' <remarks>sample RemoveCarriageChar("a+b"&vbCr&"c", " ")
    ''' a+b c</remarks>
    Public Shared Function RemoveCarriageChar(ByVal pText As String, Optional pReplaceBy As String = " ") As String
        ' CRLF is replaced before single CR and LF. Otherwise one line break would become two
        ' replacements. Example: "a"&vbCrLf&"b" becomes "a b" and not "a  b".
        pText = Replace(pText, Environment.NewLine, pReplaceBy)
        pText = Replace(pText, vbCrLf, pReplaceBy)
        pText = Replace(pText, vbCr, pReplaceBy)
        pText = Replace(pText, vbLf, pReplaceBy)

        Return pText
    End Function

    ''' <summary>
    ''' transform date from string into oracle-date-format
    ''' </summary>
    ''' <param name="pStrDate">input as any string</param>
    ''' <returns>string in oracl-format to use in sql-staetment</returns>
    ''' <remarks> possible sql for db-installation: alter session set NLS_DATE_FORMAT='dd.mm.rr';
    ''' useage: to_oracle("1.1.2020") = "to_date('01.01.2020','DD.MM.YYYY')"
    ''' to_oracle("") = "to_date('15.11.2018','DD.MM.YYYY')"</remarks>
    Public Shared Function TransDate_toORCL(ByVal pStrDate As String) As String

        Dim rstrSQL As String = "NULL"
        Dim lstrDate() As String = Split(pStrDate, ".")
        ReDim Preserve lstrDate(3 - 1)

        If pStrDate = "" Then
            lstrDate(0) = Today.Day
            lstrDate(1) = Today.Month
            lstrDate(2) = Today.Year
        End If
        ' Only the first four characters of the year are kept. Example: "2020abc" becomes "2020".
        ' The year must lie from 1 to 2500.
        lstrDate(2) = Mid(lstrDate(2), 1, 4)

        If IsNumeric(lstrDate(0)) And IsNumeric(lstrDate(1)) And IsNumeric(lstrDate(2)) Then
            If lstrDate(0) <= 31 And lstrDate(1) <= 12 And lstrDate(2) > 0 And lstrDate(2) <= 2500 Then
                rstrSQL = String.Format("to_date('{0}.{1}.{2}','DD.MM.YYYY')",
                                        Strings.Right("00" & lstrDate(0), 2),
                                        Strings.Right("00" & lstrDate(1), 2),
                                        Strings.Right("0000" & lstrDate(2), 4))
            Else
                'false input
            End If
        Else
            'false input
        End If

        Return rstrSQL
    End Function

#End Region

#Region "FORMAT VARIABLE"


    Public Shared Function IBANShow(ByVal pValue As String) As String
        ' Existing spaces are removed first, so already grouped input is grouped again. A length
        ' that is a multiple of 4 leaves a trailing space. Example: 8 characters give "ABCD EFGH
        ' ".
        pValue = pValue.Replace(" ", "")
        Dim rAnzeigeValue As String = ""

        For iLen As Integer = 1 To Len(pValue)
            rAnzeigeValue &= Mid(pValue, iLen, 1)
            If (iLen Mod 4) = 0 Then
                rAnzeigeValue &= " "
            End If
        Next

        Return rAnzeigeValue
    End Function

    Public Shared Function ValidateEmails(ByVal pEmail As String) As String
        Dim rEmails As String = ""
        Dim lListString As New List(Of String)
        Dim lErrText As String = ""

        ' Invalid addresses are left out here. Their text in lErrText is not returned.
        Dim lCheckEmail As String = CheckEmail(pEmail, lErrText)
        If lCheckEmail <> "" Then
            Dim lListUnique() As String = Split(lCheckEmail, ";")
            For liCnt As Integer = 0 To lListUnique.Count - 1
                If Not lListString.Contains(lListUnique(liCnt)) Then
                    lListString.Add(lListUnique(liCnt))
                End If
            Next
        End If

        For liCnt As Integer = 0 To lListString.Count - 1
            rEmails &= IIf(rEmails = "", "", ";") & lListString(liCnt)
        Next

        Return rEmails
    End Function
    Public Shared Function CheckEmail(ByVal pEmail As String,
                                      Optional ByRef pErrorByRef As String = "") As String
        Dim rEmails As String = ""
        Dim lListString As New List(Of String)
        ' Only ";" separates addresses. Each one is trimmed, and empty entries are skipped.
        Dim lFields() As String = Split(pEmail, ";")
        For liCnt As Integer = 0 To lFields.Count - 1
            Dim lEmailItem As String = Trim(lFields(liCnt))
            If lEmailItem <> "" Then
                Try
                    ' The MailAddress constructor throws on a malformed address. Such entries go
                    ' to pErrorByRef, joined by ",", and are added to any text the caller passed
                    ' in.
                    Dim lADR As New Net.Mail.MailAddress(lEmailItem)
                    lListString.Add(lEmailItem)
                    rEmails &= IIf(rEmails = "", "", ";") & lEmailItem
                Catch ex As Exception
                    'write in pErrorByRef
                    pErrorByRef &= If(pErrorByRef = "", "", ",") & lEmailItem
                End Try
            End If
        Next

        'schauen, ob targetEmail eindeutig ist; wenn netwendig in rEmails kopieren
        lListString = lListString.Distinct.ToList
        rEmails = ""
        For liCnt As Integer = 0 To lListString.Count - 1
            rEmails &= IIf(rEmails = "", "", ";") & lListString(liCnt)
        Next

        Return rEmails
    End Function

    ''' <summary>
    ''' replace windows-enviroment variables by corresponding system value
    ''' </summary>
    ''' <param name="pPath">pathstring with or without env-values</param>
    ''' <returns>pathstring with system-variables</returns>
    ''' <remarks>sample: %LOCALAPPDATA%==> C:\users\%username%\AppData\Local==>
    ''' C:\Users\someuser\AppData\Local"</remarks>
    Public Overloads Shared Function PathEnviroVariables(ByVal pPath As String) As String
        If pPath <> "" Then
            ' Only all-upper or all-lower spellings are replaced; "%LocalAppData%" stays. A
            ' variable that is not set is replaced by "".
            pPath = pPath.Replace("%LOCALAPPDATA%", Environ("LOCALAPPDATA"))
            pPath = pPath.Replace("%localappdata%", Environ("LOCALAPPDATA"))

            pPath = pPath.Replace("%APPDATA%", Environ("APPDATA"))
            pPath = pPath.Replace("%appdata%", Environ("APPDATA"))

            pPath = pPath.Replace("%USERPROFILE%", Environ("USERPROFILE"))
            pPath = pPath.Replace("%userprofile%", Environ("USERPROFILE"))

            pPath = pPath.Replace("%TEMP%", Environ("TEMP"))
            pPath = pPath.Replace("%temp%", Environ("TEMP"))

            pPath = pPath.Replace("%USERNAME%", Environ("USERNAME"))
            pPath = pPath.Replace("%username%", Environ("USERNAME"))
        End If

        Return pPath
    End Function

    ''' <summary>
    ''' replace ilegal by legal charaters in filename
    ''' </summary>
    ''' <param name="pFilename">filename with changes char</param>
    ''' <param name="pReplaceBy">replace signs by sign</param>
    Public Shared Function replaceIlegallCharFilename(ByVal pFilename As String, ByVal pReplaceBy As String) As String
        ' Each invalid character becomes pReplaceBy. Example: "a:b?c" with "_" gives "a_b_c". "\"
        ' counts as invalid, so pass only a name and not a path.
        Dim rFilename As String = String.Join(pReplaceBy, pFilename.Split(IO.Path.GetInvalidFileNameChars))
        Return rFilename
    End Function

    ''' <summary>
    '''  if file alreadey exist, return new unique filepath with counter (1) to filename
    ''' </summary>
    ''' <param name="pFilePath">filepath that caused Deviceio Exeption</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function setUniqueFileName(ByVal pFilePath As String) As String
        'new FilePath with renamening
        Dim lDirectory As String = System.IO.Path.GetDirectoryName(pFilePath)
        Dim lFilename As String = System.IO.Path.GetFileNameWithoutExtension(pFilePath)
        Dim lFiletype As String = System.IO.Path.GetExtension(pFilePath)


        Dim rNewFilePath As String = pFilePath
        Dim iCount As Integer = 0
        ' The original path is kept if it is free. Otherwise the counter is appended to the base
        ' name. Example: report.pdf, then report_1.pdf, then report_2.pdf.
        Do While (IO.File.Exists(rNewFilePath))
            iCount += 1
            rNewFilePath =
                IO.Path.Combine(
                    lDirectory,
                    lFilename & "_" & iCount & lFiletype)
        Loop

        Return rNewFilePath
    End Function

    ''' <summary>
    ''' remove XML-incompatible characters
    ''' </summary>
    ''' <param name="pText">string to convert</param>
    ''' <returns>"ohne characters that are not XML-compatible</returns>
    ''' <remarks>Ansonsten kracht die .Save-Methode (speziell im Fall System.IO.IOException: Die Eigenschaft kann nach dem Flush oder Close gesetzt werden.)</remarks>
    Public Shared Function XMLRemoveInvalidChars(pText As String) As String
        ' Characters are checked one at a time, so surrogate halves, as in emoji, are removed as
        ' well.
        Return New String(pText.Where(Function(ch) XmlConvert.IsXmlChar(ch)).ToArray)
    End Function

    ''' <summary>
    ''' check if string is XmlCompatible
    ''' </summary>
    ''' <param name="pText">string to check if XML-compatible characters</param>
    ''' <returns>true or false</returns>
    Public Shared Function XMLIsValidString(pText As String) As Boolean
        XMLIsValidString = False
        Try
            ' This throws on the first invalid character, which makes the result False. Nothing
            ' also gives False.
            XmlConvert.VerifyXmlChars(pText)
            XMLIsValidString = True
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' replace windows-enviroment variables by corresponding system value
    ''' adding slash at end, if missing
    ''' </summary>
    ''' <param name="pPath">pathstring with or without env-values</param>
    ''' <param name="pAddSlash">add backslash(file folder, if not present</param>
    ''' <returns>pathstring with system-variables</returns>
    ''' <remarks>sample: %LOCALAPPDATA%==> C:\users\%username%\AppData\Local==>
    ''' C:\Users\someuser\AppData\Local"</remarks>
    Public Overloads Shared Function PathEnviroVariables(ByVal pPath As String,
                                                         ByVal pAddSlash As Boolean) As String
        pPath = PathEnviroVariables(pPath)

        If pAddSlash Then
            If pPath <> "" Then
                If Right(pPath, 1) <> "\" Then
                    pPath &= "\"
                End If
            End If
        End If

        Return pPath
    End Function

    Public Shared Function addSlash(ByVal pPath As String) As String
        If pPath <> "" Then
            If Right(pPath, 1) <> "\" Then
                pPath &= "\"
            End If
        End If

        Return pPath
    End Function

    Public Shared Function getCurrency(ByVal pIstSymbolOnly As Boolean) As String
        Dim rCurr As String
        Try
            ' Neutral or invariant cultures have no region and throw, so the euro is used then.
            Dim ri As New RegionInfo(System.Threading.Thread.CurrentThread.CurrentCulture.Name)
            If pIstSymbolOnly Then
                rCurr = ri.CurrencySymbol
            Else
                rCurr = ri.ISOCurrencySymbol
            End If

        Catch ex As Exception
            If pIstSymbolOnly Then
                rCurr = "€"
            Else
                rCurr = "EUR"
            End If
        End Try

        Return rCurr
    End Function

#End Region

#Region "DateTime Auswertungen"

    Public Shared Function GetFirstDayOfWeek(ByVal pDateTime As Date) As Date
        Dim lDayOfweek As Integer = pDateTime.DayOfWeek
        ' DayOfWeek counts Sunday as 0. Sunday is moved to 7, so weeks run from Monday to Sunday.
        ' The time of day is kept.
        If lDayOfweek < 1 Then
            lDayOfweek = lDayOfweek + 7
        End If
        Dim lDayDiff As Integer = lDayOfweek - 1

        Return pDateTime.AddDays(-lDayDiff)
    End Function

    Public Shared Function GetLastDayOfWeek(ByVal pDateTime As Date) As Date
        Return GetFirstDayOfWeek(pDateTime).AddDays(6)
    End Function

    Public Shared Function GetLastDayOfWorkingWeek(ByVal pDateTime As Date) As Date
        ' Monday plus 4 days is Friday.
        Return GetFirstDayOfWeek(pDateTime).AddDays(4)
    End Function

#End Region

End Class
