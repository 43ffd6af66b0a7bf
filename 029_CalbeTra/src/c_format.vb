' Provides shared helpers that turn values into display text, parse decimals written with either
' separator, and build SQL Server and Oracle literal fragments for dates, times and UPDATE
' statements, along with path, file name, XML, week, e-mail and exception-text helpers. Several
' helpers call each other: to_decimal rounds by formatting through to_string and parsing again,
' the Date overloads of the SQL date functions format through to_string and then parse the text,
' and the date and date-time builders widen two-digit years with checkYearFormat. The class also
' defines its own Mid, Left, Right, InStr and IsNumeric. The string and SQL code here calls those
' versions.
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Threading
Imports Microsoft.VisualBasic.CompilerServices

''' <summary>
''' Unqualified calls to Mid, Left, Right, InStr and IsNumeric inside this class bind to the members
''' declared here rather than to the Visual Basic library functions of the same names, so their
''' empty-string and past-the-end behaviour applies throughout; Strings.Right is written out where
''' the library function is used.
''' </summary>
Public Class c_format


    ''' <summary>
    ''' formats a value by a format key (number, percent or date format)
    ''' </summary>
    ''' <param name="p_valueObject">value to format</param>
    ''' <param name="p_formatKey">format key</param>
    ''' <returns>formatted text, empty if the value cannot be formatted</returns>
    Public Shared Function to_string(p_valueObject As Object, p_formatKey As String) As String
        Dim _strOutput As String = ""
        Dim _decInput As Double
        Dim _decInput0x As Double
        Dim _decInput0p As Double
        Dim _decInput0_0p As Double
        Dim _decInput0_00p As Double
        Dim _dateInput0 As Date

        ' DBNull and Nothing both leave the result empty; an empty or missing key returns the
        ' plain ToString text.
        If IsDBNull(p_valueObject) = False Then
            If p_valueObject IsNot Nothing Then

                If p_formatKey = "" Then
                    _strOutput = p_valueObject.ToString()

                ElseIf p_formatKey = "0f" Then
                    If Double.TryParse(p_valueObject, _decInput) = True Then
                        _strOutput = String.Format(_decInput, "g")

                    End If

                ElseIf p_formatKey = "0x" Then
                    If Double.TryParse(p_valueObject, _decInput0x) = True Then
                        ' The "0" pattern rounds to a whole number with no grouping, so 12.6 gives
                        ' "13".
                        _strOutput = Format(_decInput0x, "0")
                    End If

                ElseIf p_formatKey = "0%" Then
                    If Double.TryParse(p_valueObject, _decInput0p) = True Then
                        ' Percent formats multiply by 100 and add the culture's percent sign, so
                        ' 0.256 gives 26 % here, 25.6 % with p1 and 25.60 % with p2, the spacing
                        ' depending on the culture.
                        _strOutput = _decInput0p.ToString("p0")

                    End If
                ElseIf p_formatKey = "0.0%" Then
                    If Double.TryParse(p_valueObject, _decInput0_0p) = True Then
                        _strOutput = _decInput0_0p.ToString("p1")
                    End If

                ElseIf p_formatKey = "0.00%" Then
                    If Double.TryParse(p_valueObject, _decInput0_00p) = True Then
                        _strOutput = _decInput0_00p.ToString("p2")

                    End If

                Else
                    ' Any other key containing a 0 is a numeric custom pattern, with hyphens
                    ' stripped first, so "#,##0.00-" is applied as "#,##0.00"; a key without a 0,
                    ' such as "dd.MM.yyyy", is treated as a date pattern.
                    If InStr(p_formatKey, "0") <> 0 Then
                        Dim _dblOutputNumber As Double

                        ' The Object is converted to text for TryParse, so input that does not
                        ' parse leaves the result empty instead of throwing.
                        If Double.TryParse(p_valueObject, _dblOutputNumber) = True Then

                            _strOutput = Format(_dblOutputNumber, p_formatKey.Replace("-", ""))

                        End If
                    Else
                        If DateTime.TryParse(p_valueObject, _dateInput0) = True Then
                            _strOutput = Format(_dateInput0, p_formatKey)
                        End If

                    End If

                End If
            End If
        End If

        Return _strOutput
    End Function
    ''' <summary>
    ''' Accepts "." or "," as decimal mark by taking whichever appears last as the decimal mark and
    ''' the other as grouping, then rounds when _decimals is 0 or more; -1 means no rounding.
    ''' Example "1.234,56": "," is last, so "." is removed and "1234,56" is read as 1234.56.
    ''' </summary>
    Public Shared Function to_decimal(_strValue As String, _decimals As Integer) As Decimal
        Dim _return As Decimal = 0
        Dim _strValue1 As String

        ' Empty text, and Nothing, which compares equal to "", give 0.
        If _strValue = "" Then
            _return = 0
        Else
            Dim t_value As Decimal = 0

            _strValue1 = _strValue.Replace(" ", "") ' remove all spaces

            Dim t_strValue As String
            Dim t_decimalsep As Char
            Dim t_integerSep As Char

            Dim t_decimalSepLast As Integer = _strValue1.LastIndexOf("."c)
            Dim t_integerSepLast As Integer = _strValue1.LastIndexOf(","c)

            If t_decimalSepLast > t_integerSepLast Then ' last sign . -> decimalsep
                t_decimalsep = "."
                t_integerSep = ","
            Else
                If t_integerSepLast > t_decimalSepLast Then ' last sign , -> decimalsep
                    t_decimalsep = ","
                    t_integerSep = "."
                Else
                    ' With neither separator present, the current culture's decimal mark, read
                    ' from formatting 0 with "0.0", decides which character counts as grouping.
                    t_decimalsep = Mid(Format(0, "0.0"), 2, 1)

                    If t_decimalsep = "." Then
                        t_integerSep = ","
                    Else
                        t_integerSep = "."
                    End If

                End If

            End If

            ' loesche Punkte für 1000
            t_strValue = _strValue1.Replace(t_integerSep.ToString, "")


            ' The detected decimal mark is swapped for the machine's own before CDec, which parses
            ' with the current culture; text that still is not a number makes CDec throw.
            Dim t_point As String = Mid(Format(0, "0.0"), 2, 1) ' decimal sign of this coputer !Various according regional settings (like CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)

            t_value = CDec(t_strValue.Replace(t_decimalsep.ToString, t_point))

            ' Rounding formats with a pattern such as "0.00" and parses the text again through the
            ' one-argument overload, which detects the separator anew; 1234.567 with 2 decimals
            ' becomes "1234.57" or "1234,57" and then 1234.57.
            If _decimals >= 0 Then
                Dim t_format As String = "0." + StrDup(_decimals, "0")

                t_value = to_decimal(to_string(t_value, t_format))
            End If

            _return = t_value

        End If

        Return _return
    End Function

    Public Shared Function to_decimal(_strValue As String) As Decimal
        Return to_decimal(_strValue, -1)
    End Function

    ''' <summary>
    ''' Nothing and DBNull return False before Versioned.IsNumeric is reached; other values count
    ''' when they are numbers or text that parses as one.
    ''' </summary>
    Public Shared Function IsNumeric(value As Object) As Boolean
        If value Is Nothing Then Return False
        If Convert.IsDBNull(value) Then Return False

        Try
            Versioned.IsNumeric(value)
        Catch ex As Exception

        End Try

        Return Versioned.IsNumeric(value)
    End Function
    ''' <summary>
    ''' find is used as a regular-expression pattern, so characters such as ".", "(" or "$" keep
    ''' their regex meaning, and replace may contain $ substitutions. With matchWholeWord the \b
    ''' anchors make "id" match in "id, idx" but not inside "idx".
    ''' </summary>
    Public Shared Function ReplaceString(input As String, find As String, ByVal replace As String, ByVal matchWholeWord As Boolean) As String
        Dim t_searchstring As String

        If matchWholeWord Then 'how find is performed
            t_searchstring = String.Format("\b{0}\b", find)
        Else
            t_searchstring = find
        End If
        Return Regex.Replace(input, t_searchstring, replace)
    End Function
    ''' <summary>
    ''' DBNull gives the default of T, which is 0 for numeric value types and Nothing for reference
    ''' types; any other value is cast to T.
    ''' </summary>
    Public Shared Function GetNullable(Of T)(dataobj As Object) As T
        If Convert.IsDBNull(dataobj) Then
            Return Nothing
        End If

        Return CType(dataobj, T)
    End Function
    ''' <summary>
    ''' Rewrites the SET list of an UPDATE statement in place. Only an upper-case " SET " with a
    ''' space on each side starts this. After that, each "=" outside a quoted value begins a value, and the value is
    ''' rebuilt as " = value". Example: a='O'Brien', b='' WHERE c=1 becomes a = 'O''Brien', b = NULL
    ''' followed by the WHERE part.
    ''' </summary>
    Public Shared Sub to_sqlUpdate(ByRef p_strSQL As String)
        ' Text outside values, such as field names, is copied one character at a time; a value's
        ' characters wait in t_strFieldValue and are written only when the value ends.
        Dim t_strSQLNew As String = ""
        Dim t_strFieldValue As String = ""

        ' t_intBrackets is the parenthesis depth outside quotes, t_boolToChar marks that a value
        ' is being collected, and t_boolQuoted marks that the value began with a quote.
        Dim t_intBrackets As Integer
        Dim t_boolToChar As Boolean
        Dim t_boolQuoted As Boolean

        Dim t_boolInSet As Boolean = False

        For t_intCount As Integer = 1 To Len(p_strSQL)
            ' Once switched on, t_boolInSet stays on until a value is followed by WHERE or FROM.
            If Mid(p_strSQL, t_intCount, 5) = " SET " Then
                t_boolInSet = True
            End If

            If t_boolInSet = True Then
                ' An "=" inside a quoted value stays text; outside quotes it starts a value, and
                ' the "=" itself becomes the first character of t_strFieldValue, which is why
                ' later code reads Mid(t_strFieldValue, 2).
                If Mid(p_strSQL, t_intCount, 1) = "=" And Not t_boolQuoted Then
                    t_boolToChar = True
                    t_strFieldValue = ""
                ElseIf Not t_boolQuoted Then

                    ' Parentheses are counted inside values too, so a value such as (SELECT max(x)
                    ' FROM y) does not end at its inner FROM and is written unchanged.
                    If Mid(p_strSQL, t_intCount, 1) = "(" Then
                        t_intBrackets += 1
                    End If

                    If Mid(p_strSQL, t_intCount, 1) = ")" Then
                        t_intBrackets -= 1
                    End If
                End If
            End If

            If t_boolToChar Then
                t_strFieldValue = t_strFieldValue + Mid(p_strSQL, t_intCount, 1)
                ' The quoted flag is set when the first non-blank character after the "=" is a
                ' quote.
                If Mid(t_strFieldValue, 2).Trim = "'" Then t_boolQuoted = True

                ' A value ends at bracket depth zero when the rest of the text is empty or starts
                ' with ",", "WHERE " or "FROM "; a value starting with a quote must also be at a
                ' closing quote. Past the end Mid returns "", so the last
                ' character always ends a pending value.
                If t_intBrackets = 0 And (Not t_boolQuoted Or Mid(p_strSQL, t_intCount + 1).Trim = "" Or
                                          (Mid(p_strSQL, t_intCount, 1) = "'" And Len(Mid(t_strFieldValue, 2).Trim) > 1)) And
                                         (Mid(p_strSQL, t_intCount + 1).Trim = "" Or
                                          Mid(Mid(p_strSQL, t_intCount + 1).Trim, 1, 1) = "," Or
                                          Mid(Mid(p_strSQL, t_intCount + 1).Trim.ToUpper, 1, 6) = "WHERE " Or
                                          Mid(Mid(p_strSQL, t_intCount + 1).Trim.ToUpper, 1, 5) = "FROM ") Then

                    ' t_newValue is the collected value without its "=" and outer blanks; an empty
                    ' value or '' is written as NULL.
                    Dim t_newValue As String = Mid(t_strFieldValue, 2).Trim

                    If t_newValue = "" Or t_newValue = "''" Then
                        t_newValue = "NULL"

                    ElseIf Left(t_newValue, 1) <> "(" Then
                        ' Every quote is doubled and then one character is cut from each end, so
                        ' 'it's' becomes ''it''s'' and then 'it''s'.
                        If Left(t_newValue, 1) = "'" Then
                            t_newValue = Replace(t_newValue, "'", "''")
                            t_newValue = Mid(t_newValue, 2, Len(t_newValue) - 2)

                        Else
                            ' Unquoted values are tested as numbers as written and again with "."
                            ' or "," swapped for the local decimal mark; numbers then get ","
                            ' turned into ".", so 1,5 is written as 1.5, while words such as
                            ' column names pass through unchanged.
                            Dim t_isNumeric As Boolean = False

                            If IsNumeric(t_newValue) Then
                                t_isNumeric = True
                            Else

                                If InStr(t_newValue, ".") <> 0 Then
                                    t_isNumeric = IsNumeric(Replace(t_newValue, ".", Mid(Format(0, "0.0"), 2, 1)))
                                End If


                                If InStr(t_newValue, ",") <> 0 Then
                                    t_isNumeric = IsNumeric(Replace(t_newValue, ",", Mid(Format(0, "0.0"), 2, 1)))
                                End If

                            End If

                            If t_isNumeric Then
                                t_newValue = Replace(t_newValue, ",", ".")
                            End If

                        End If
                    End If

                    ' " = " replaces whatever spacing was around the "="; a single space follows
                    ' unless the next non-blank character is a comma.
                    t_strSQLNew = t_strSQLNew + " = " + t_newValue &
                                  IIf(Mid(Mid(p_strSQL, t_intCount + 1).Trim, 1, 1) = ",", "", " ")

                    t_boolToChar = False
                    t_boolQuoted = False

                    ' After WHERE or FROM, later "=" signs are copied as ordinary text.
                    If Mid(Mid(p_strSQL, t_intCount + 1).Trim.ToUpper, 1, 6) = "WHERE " Or
                       Mid(Mid(p_strSQL, t_intCount + 1).Trim.ToUpper, 1, 5) = "FROM " Then
                        t_boolInSet = False
                    End If

                End If
            Else
                t_strSQLNew = t_strSQLNew + Mid(p_strSQL, t_intCount, 1)
            End If
        Next

        ' Text ending in a bare "=" gets " 0" appended, so a trailing WHERE x= becomes WHERE x= 0.
        If Right(t_strSQLNew.Trim, 1) = "=" Then
            t_strSQLNew = t_strSQLNew + " 0"
        End If

        p_strSQL = t_strSQLNew
    End Sub
    ''' <summary>
    ''' Reads h:m or h:m:s text; empty text means the current time. "7:5" gives CONVERT(datetime,
    ''' '07:05:00', 108), 108 being SQL Server's hh:mi:ss style, and an hour of 24 or more, or
    ''' minutes or seconds of 60 or more, give the literal NULL.
    ''' </summary>
    Public Shared Function TransTime_toSQL(strTime As String) As String
        Dim strReturn As String = "NULL"

        Dim arrTime As String() = Split(strTime, ":")

        ' ReDim Preserve pads the split result to exactly three parts and drops any extra, so the
        ' fixed indexes below stay in range for short input.
        ReDim Preserve arrTime(2)

        If strTime = "" Then
            arrTime(0) = CStr(Date.Now.Hour)
            arrTime(1) = CStr(Date.Now.Minute)
            arrTime(2) = CStr(Date.Now.Second)
        End If

        ' A missing part is Nothing after padding and is not numeric, so absent seconds become 0.
        If Not IsNumeric(arrTime(2)) Then
            arrTime(2) = 0
        End If

        If IsNumeric(arrTime(0)) And IsNumeric(arrTime(1)) And IsNumeric(arrTime(2)) Then
            If CDbl(arrTime(0)) < 24 And CDbl(arrTime(1)) < 60 And CDbl(arrTime(2)) < 60 Then
                ' Right("00" + part, 2) pads single digits, so "5" becomes "05".
                strReturn = String.Format("CONVERT(datetime, '{0}:{1}:{2}', 108)", Right("00" + arrTime(0), 2), Right("00" + arrTime(1), 2), Right("00" + arrTime(2), 2)
                                          )
            End If
        End If

        Return strReturn
    End Function
    ''' <summary>
    ''' The Date is formatted as day.month.year text and handed to the text overload, which parses
    ''' it again.
    ''' </summary>
    Public Shared Function TransDate_toSQL(pDate As Date) As String
        Return TransDate_toSQL(to_string(pDate, "dd.MM.yyyy"))
    End Function
    ''' <summary>
    ''' Reads d.m.y text; empty text means today. Parts that are not numbers or exceed 31, 12 or the
    ''' largest Date year give NULL; otherwise two-digit years are widened and the literal uses SQL
    ''' Server style 104, dd.mm.yyyy.
    ''' </summary>
    Public Shared Function TransDate_toSQL(strDate As String) As String
        Dim strReturn As String = "NULL"

        Dim arrDate As String() = Split(strDate, ".")

        ReDim Preserve arrDate(2)

        If strDate = "" Then
            arrDate(0) = CStr(Today.Day)
            arrDate(1) = CStr(Today.Month)
            arrDate(2) = CStr(Today.Year)
        End If

        If IsNumeric(arrDate(0)) And IsNumeric(arrDate(1)) And IsNumeric(arrDate(2)) Then
            ' The year limit is tested on the year as typed, before checkYearFormat widens it.
            If CDbl(arrDate(0)) <= 31 And CDbl(arrDate(1)) <= 12 And CDbl(arrDate(2)) <= Date.MaxValue.Year Then

                arrDate(2) = checkYearFormat(arrDate(2))

                strReturn = String.Format("CONVERT(date, '{0}.{1}.{2}', 104)", Right("00" + arrDate(0), 2), Right("00" + arrDate(1), 2), Right("0000" + arrDate(2), 4)
                                          )
            End If
        End If

        Return strReturn
    End Function
    Public Shared Function TransDateTime_toSQL(dDateTime As Date) As String
        Return TransDateTime_toSQL(to_string(dDateTime, "dd.MM.yyyy HH:mm:ss"))
    End Function
    ''' <summary>
    ''' Date and time are split on a single space, and either half may be missing and is then taken
    ''' from today or the current time; here the year is widened before the range test. Parts 7, 3,
    ''' 95 and 8:30 give '07.03.1995 08:30:00' in style 104 while the current year is before 2075.
    ''' </summary>
    Public Shared Function TransDateTime_toSQL(strDateTime As String) As String
        Dim strReturn As String = "NULL"

        Dim arrDateTime As String() = Split(strDateTime, " ")
        ReDim Preserve arrDateTime(1)

        Dim arrDate As String() = Split(arrDateTime(0), ".")
        ReDim Preserve arrDate(2)
        Dim arrTime As String() = Split(arrDateTime(1), ":")
        ReDim Preserve arrTime(2)

        If arrDateTime(0) = "" Then
            arrDate(0) = CStr(Today.Day)
            arrDate(1) = CStr(Today.Month)
            arrDate(2) = CStr(Today.Year)
        End If

        If arrDateTime(1) = "" Then
            arrTime(0) = CStr(Date.Now.Hour)
            arrTime(1) = CStr(Date.Now.Minute)
            arrTime(2) = CStr(Date.Now.Second)
        End If

        If Not IsNumeric(arrTime(2)) Then
            arrTime(2) = 0
        End If


        If IsNumeric(arrDate(0)) And IsNumeric(arrDate(1)) And IsNumeric(arrDate(2)) And
           IsNumeric(arrTime(0)) And IsNumeric(arrTime(1)) And IsNumeric(arrTime(2)) Then

            arrDate(2) = checkYearFormat(arrDate(2))

            If CDbl(arrDate(0)) <= 31 And CDbl(arrDate(1)) <= 12 And CDbl(arrDate(2)) <= Date.MaxValue.Year And
           CDbl(arrTime(0)) < 24 And CDbl(arrTime(1)) < 60 And CDbl(arrTime(2)) < 60 Then
                strReturn = String.Format("CONVERT(datetime, '{0}.{1}.{2} {3}:{4}:{5}', 104)", Right("00" + arrDate(0), 2), Right("00" + arrDate(1), 2), Right("0000" + arrDate(2), 4), Right("00" + arrTime(0), 2), Right("00" + arrTime(1), 2), Right("00" + arrTime(2), 2)
                                          )
            End If
        End If

        Return strReturn
    End Function

    ''' <summary>
    ''' Putting "0" in front lets an empty year parse as 0. Years below 100 get the current century
    ''' added and drop back a century when that lands more than 20 years ahead: 95 gives 2095, more
    ''' than 20 years past any current year before 2075, so 1995 is returned; years of 100 or more
    ''' come back unchanged as text.
    ''' </summary>
    Private Shared Function checkYearFormat(pYear As String) As String
        Dim intYear As Integer = CInt("0" + pYear)

        If intYear < 100 Then
            Dim intCurrenctYear As Integer = Date.Now.Year

            intYear += intCurrenctYear \ 100 * 100

            If intYear > intCurrenctYear + 20 Then
                intYear -= 100
            End If

            Return intYear.ToString
        Else
            Return pYear
        End If

    End Function

    ''' <summary>
    ''' Environment.NewLine and vbCrLf are replaced before lone vbCr and vbLf, so a CR LF pair
    ''' yields one replacement rather than two.
    ''' </summary>
    Public Shared Function RemoveCarriageChar(strText As String, Optional replaceWith As String = " ") As String
        strText = Replace(strText, Environment.NewLine, replaceWith)
        strText = Replace(strText, vbCrLf, replaceWith)
        strText = Replace(strText, vbCr, replaceWith)
        strText = Replace(strText, vbLf, replaceWith)

        Return strText
    End Function
    ''' <summary>
    ''' The Oracle form cuts the year to its first four characters, so text after it such as a time
    ''' is dropped. It does no two-digit widening and needs a year from 1 to 2500, and the output is
    ''' a to_date call with the DD.MM.YYYY mask.
    ''' </summary>
    Public Shared Function TransDate_toORCL(strDate As String) As String
        Dim strReturn As String = "NULL"

        Dim arrDate As String() = Split(strDate, ".")

        ReDim Preserve arrDate(2)

        If strDate = "" Then
            arrDate(0) = CStr(Today.Day)
            arrDate(1) = CStr(Today.Month)
            arrDate(2) = CStr(Today.Year)
        End If

        arrDate(2) = Mid(arrDate(2), 1, 4)

        If IsNumeric(arrDate(0)) And IsNumeric(arrDate(1)) And IsNumeric(arrDate(2)) Then
            If CDbl(arrDate(0)) <= 31 And CDbl(arrDate(1)) <= 12 And CDbl(arrDate(2)) > 0 And CDbl(arrDate(2)) <= 2500 Then
                strReturn = String.Format("to_date('{0}.{1}.{2}','DD.MM.YYYY')", Right("00" + arrDate(0), 2), Right("00" + arrDate(1), 2), Right("0000" + arrDate(2), 4)
                                          )
            End If
        End If

        Return strReturn
    End Function
    ''' <summary>
    ''' Spaces are removed and one is added after every fourth character, so "ABCDEFGHIJ" gives
    ''' "ABCD EFGH IJ", and a length that is a multiple of four ends with a trailing space.
    ''' </summary>
    Public Shared Function IBANShow(Value As String) As String
        Value = Value.Replace(" ", "")

        Dim strOutput As String = ""

        For c = 1 To Len(Value)
            strOutput = strOutput + Mid(Value, c, 1)
            If c Mod 4 = 0 Then strOutput = strOutput + " "
        Next

        Return strOutput
    End Function

    ''' <summary>
    ''' Only the fully upper-case and fully lower-case spellings of these four variables are
    ''' replaced; mixed case such as %Temp% stays in the path.
    ''' </summary>
    Public Shared Function PathEnviroVariables(pStrPath As String) As String
        ' replace some enviro-variables

        If pStrPath <> "" Then
            pStrPath = pStrPath.Replace("%LOCALAPPDATA%", Environ("LOCALAPPDATA"))
            pStrPath = pStrPath.Replace("%localappdata%", Environ("LOCALAPPDATA"))

            pStrPath = pStrPath.Replace("%APPDATA%", Environ("APPDATA"))
            pStrPath = pStrPath.Replace("%appdata%", Environ("APPDATA"))

            pStrPath = pStrPath.Replace("%USERPROFILE%", Environ("USERPROFILE"))
            pStrPath = pStrPath.Replace("%userprofile%", Environ("USERPROFILE"))

            pStrPath = pStrPath.Replace("%TEMP%", Environ("TEMP"))
            pStrPath = pStrPath.Replace("%temp%", Environ("TEMP"))

        End If

        Return pStrPath

    End Function

    ''' <summary>
    ''' Splitting on each invalid character and joining with pReplaceBy replaces each one, so
    ''' "a/b.txt" gives "a_b.txt".
    ''' </summary>
    Public Shared Function replaceIlegallCharFilename(pFilename As String, Optional pReplaceBy As String = "_") As String

        Dim t_outputStr = String.Join(pReplaceBy, pFilename.Split(Path.GetInvalidFileNameChars()))

        Return t_outputStr

    End Function

    ''' <summary>
    ''' _1, _2 and so on are tried before the extension until no file exists at that path, so
    ''' report.pdf becomes report_1.pdf when report.pdf exists; a path that is free is returned
    ''' unchanged.
    ''' </summary>
    Public Shared Function setUniqueFileName(pFilePath As String) As String

        Dim directory As String = Path.GetDirectoryName(pFilePath)
        Dim filename As String = Path.GetFileNameWithoutExtension(pFilePath)
        Dim extension As String = Path.GetExtension(pFilePath)

        Dim newFilePath As String = pFilePath
        Dim counter As Integer = 0

        While File.Exists(newFilePath)
            counter += 1
            newFilePath = Path.Combine(directory, filename & "_" & counter & extension)
        End While

        Return newFilePath

    End Function

    ''' <summary>
    ''' Characters are tested one by one, and XmlConvert.IsXmlChar rejects surrogate characters, so
    ''' both halves of a surrogate pair are removed along with control characters that XML forbids.
    ''' </summary>
    Public Shared Function XMLRemoveInvalidChars(text As String) As String

        Dim charArray As Char() = text.Where(Function(ch) System.Xml.XmlConvert.IsXmlChar(ch)).ToArray()

        Return New String(charArray)

    End Function

    ''' <summary>
    ''' Any exception, including the one VerifyXmlChars raises for a character XML does not allow,
    ''' is turned into False.
    ''' </summary>
    Public Shared Function XMLIsValidString(text As String) As Boolean

        Try
            Xml.XmlConvert.VerifyXmlChars(text)
            Return True
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Expands variables with the one-argument overload, then appends a backslash only when asked,
    ''' when the result is not empty, and when it does not already end with one.
    ''' </summary>
    Public Shared Function PathEnviroVariables(pPath As String, pAddSlash As Boolean) As String
        ' replace some enviro-variables an add \ at end if pStrPath is not empty and \ is not at the end

        pPath = PathEnviroVariables(pPath)

        If pAddSlash Then
            If pPath <> "" Then
                If Strings.Right(pPath, 1) <> "\" Then
                    pPath += "\"
                End If
            End If
        End If

        Return pPath

    End Function

    Public Shared Function addSlash(pPath As String) As String
        ' add \ at end if pStrPath is not empty and \ is not at the end

        If pPath <> "" Then
            If Strings.Right(pPath, 1) <> "\" Then
                pPath += "\"
            End If
        End If

        Return pPath

    End Function

    ''' <summary>
    ''' bolSymbolOnly picks the local symbol over the three-letter ISO code; when RegionInfo cannot
    ''' be built from the current culture name, the euro is returned in the matching form.
    ''' </summary>
    Public Shared Function getCurrency(bolSymbolOnly As Boolean) As String
        Dim returnSymbol As String

        Try
            Dim regionInfo As New RegionInfo(Thread.CurrentThread.CurrentCulture.Name)

            If bolSymbolOnly Then
                returnSymbol = regionInfo.CurrencySymbol
            Else
                returnSymbol = regionInfo.ISOCurrencySymbol
            End If

        Catch ex As Exception
            ' Standardwert, wenn die Region ungültig ist
            If bolSymbolOnly Then
                returnSymbol = "€"
            Else
                returnSymbol = "EUR"
            End If
        End Try

        Return returnSymbol

    End Function

    ''' <summary>
    ''' The Monday from GetFirstDayOfWeek plus four days is the Friday of the same week, with the
    ''' time of day kept.
    ''' </summary>
    Public Shared Function GetLastDayOfWorkingWeek(pDateTime As Date) As Date

        Return GetFirstDayOfWeek(pDateTime).AddDays(4)

    End Function

    ''' <summary>
    ''' DayOfWeek counts Sunday as 0, and moving it to 7 makes weeks run Monday to Sunday: a Sunday
    ''' steps back 6 days and a Wednesday (3) steps back 2, each landing on Monday with the time of
    ''' day kept.
    ''' </summary>
    Public Shared Function GetFirstDayOfWeek(datum As Date) As Date

        Dim dayOfWeek As Integer

        dayOfWeek = datum.DayOfWeek

        If dayOfWeek < 1 Then
            dayOfWeek += 7 ' Sonntag als Ende der Woche
        End If

        Dim daysToSubtract As Integer = dayOfWeek - 1
        Return datum.AddDays(-daysToSubtract)

    End Function

    ''' <summary>
    ''' Monday plus six days gives the Sunday that closes the week.
    ''' </summary>
    Public Shared Function GetLastDayOfWeek(datum As Date) As Date

        Return GetFirstDayOfWeek(datum).AddDays(6)

    End Function

    ''' <summary>
    ''' Empty or Nothing input is returned as it came, and a count larger than the length returns
    ''' the whole string, so Right("0007", 2) gives "07" and Right("7", 2) gives "7".
    ''' </summary>
    Public Shared Function Right(value As String, cnt As Integer) As String

        If value = "" Then
            Return value
        End If

        If cnt > value.Length Then
            Return value
        Else
            Return value.Substring(value.Length - cnt)
        End If

    End Function

    Public Shared Function Left(value As String, cnt As Integer) As String

        If value = "" Then
            Return value
        End If

        If cnt > value.Length Then
            Return value
        Else
            Return value.Substring(0, cnt)
        End If

    End Function

    ''' <summary>
    ''' The start is 1-based: Mid("abc", 2) gives "bc", and a start past the end gives "" rather
    ''' than throwing.
    ''' </summary>
    Public Shared Function Mid(value As String, cnt As Integer) As String

        If value = "" Then
            Return value
        End If

        If cnt > value.Length Then
            Return ""
        Else
            Return value.Substring((cnt - 1))
        End If

    End Function

    ''' <summary>
    ''' The length is capped at what remains after the start, so Mid("abc", 2, 5) gives "bc".
    ''' </summary>
    Public Shared Function Mid(value As String, cnt As Integer, length As Integer) As String

        If value = "" Then
            Return value
        End If

        If cnt > value.Length Then
            Return ""
        Else
            Return value.Substring((cnt - 1), Math.Min(length, value.Length - cnt + 1))
        End If

    End Function

    ''' <summary>
    ''' Returns the 1-based position of the first match, or 0 when it is absent or value is empty,
    ''' so InStr("0.00", ".") gives 2.
    ''' </summary>
    Public Shared Function InStr(value As String, searchChar As String) As Integer

        If value = "" Then
            Return 0
        End If

        Dim index As Integer = value.IndexOf(searchChar)
        If index < 0 Then
            Return 0
        Else
            Return index + 1
        End If

    End Function

    ''' <summary>
    ''' Walks the InnerException chain from the outer exception inward and writes one entry per
    ''' level, such as "[Level 0] IOException: message", each optionally followed by its stack
    ''' trace; line breaks separate levels, with none at the end.
    ''' </summary>
    Public Shared Function GetExceptionLog(ex As Exception, Optional includeStackTrace As Boolean = False) As String
        Dim strSB As New StringBuilder()

        Dim ext As Exception = ex
        Dim level As Integer = 0

        Do While Not ext Is Nothing
            If level > 0 Then strSB.AppendLine()
            strSB.Append($"[Level {level}] {ext.GetType().Name}: {ext.Message}")

            If includeStackTrace AndAlso Not String.IsNullOrEmpty(ext.StackTrace) Then
                strSB.AppendLine()
                strSB.Append(ext.StackTrace)
            End If

            ext = ext.InnerException
            level += 1
        Loop

        Return strSB.ToString()
    End Function

    ''' <summary>
    ''' Runs CheckEmail and then drops repeated entries again before joining the rest with ";".
    ''' </summary>
    Public Shared Function ValidateEmails(ByVal pEmail As String) As String
        Dim rEmails As String = ""
        Dim lListString As New List(Of String)
        Dim lErrText As String = ""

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
    ''' <summary>
    ''' Entries are split on ";" and trimmed, and blanks are skipped. Each entry that MailAddress
    ''' rejects is appended to pErrorByRef, separated by commas. Accepted entries are returned once
    ''' each, joined by ";", and duplicates are compared as exact strings, so entries that differ
    ''' only in letter case are both kept.
    ''' </summary>
    Public Shared Function CheckEmail(ByVal pEmail As String,
                                      Optional ByRef pErrorByRef As String = "") As String
        Dim rEmails As String = ""
        Dim lListString As New List(Of String)
        Dim lFields() As String = Split(pEmail, ";")
        For liCnt As Integer = 0 To lFields.Count - 1
            Dim lEmailItem As String = Trim(lFields(liCnt))
            If lEmailItem <> "" Then
                Try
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
        ' The result is rebuilt from the de-duplicated list.
        rEmails = ""
        For liCnt As Integer = 0 To lListString.Count - 1
            rEmails &= IIf(rEmails = "", "", ";") & lListString(liCnt)
        Next

        Return rEmails
    End Function

End Class
