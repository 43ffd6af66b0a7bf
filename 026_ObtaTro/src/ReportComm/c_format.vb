Namespace ReportComm
''' <summary>
''' Shared conversion helpers for printing values and building SQL CONVERT expressions.
''' </summary>
Friend Class c_format
    '''<summary>
    ''' Formatiert aus dem Wert p_valueObject die Druckausgabe
    ''' </summary> 
    Public Shared Function to_string(ByVal p_valueObject As Object, ByVal p_formatKey As String) As String

        '25.04.2022 wenn neue Formate hinzugefügt werden z.B."0.000" 
        '- diese gleich unter "0.00%" setzen
        '- bei Copy Paste diese Zeilen anpassen (global gleich ersetzen?)
        '   "else if (p_formatKey == "0.00%")"
        '   und 
        '   "else if (p_formatKey == "0.0%")"
        '
        '- gleich oberhalb "else if (p_formatKey == "0.0%")" 
        ' wird dann der Punkt "." an der Stelle nicht rausgefiltert wird

        Dim returnString As String
        Dim returnValue As Double
        returnString = ""
        ' DBNull always gives "", and so does any value the chosen branch cannot parse.
        If Not Convert.IsDBNull(p_valueObject) Then
            If p_formatKey = "" Then
                returnString = p_valueObject.ToString
            ElseIf p_formatKey = "0f" Then
                If Double.TryParse(p_valueObject, returnValue) Then
                    ' "g" drops trailing zeros, e.g. 2.50 prints as "2.5".
                    returnString = returnValue.ToString("g")
                End If
            ElseIf p_formatKey = "0x" Then
                If Double.TryParse(p_valueObject, returnValue) Then
                    ' Rounds to a whole number, e.g. 7.6 prints as "8".
                    returnString = returnValue.ToString("0")
                End If
            ElseIf p_formatKey = "0%" Then
                If Double.TryParse(p_valueObject, returnValue) Then
                    ' The "p" formats multiply by 100 and add the culture's percent sign, e.g.
                    ' 0.125 with "p1" gives 12.5 plus the sign.
                    returnString = returnValue.ToString("p0")
                End If
            ElseIf p_formatKey = "0.0%" Then
                If Double.TryParse(p_valueObject, returnValue) Then
                    returnString = returnValue.ToString("p1")
                End If
            ElseIf p_formatKey = "0.00%" Then
                If Double.TryParse(p_valueObject, returnValue) Then
                    returnString = returnValue.ToString("p2")
                End If
            ElseIf p_formatKey.Contains("0"c) Then
                If Double.TryParse(p_valueObject, returnValue) Then
                    ' Hyphens are removed from the key first, so "-0.00" formats like "0.00".
                    returnString = returnValue.ToString(p_formatKey.Replace("-", ""))
                End If
            Else
                Dim dXvalue As DateTime
                ' Any key without '0' is treated as a date pattern; the value must parse as a
                ' DateTime in the current culture.
                If DateTime.TryParse(p_valueObject, dXvalue) Then
                    returnString = dXvalue.ToString(p_formatKey)
                End If
            End If
        End If
        'robust, der konvertierte Wert wird sofort wieder zurueckgegeben.
        Return returnString

    End Function

    ''' <summary>
    ''' Umwandlung des übergebenen Strings (pValue) in eine decimal Zahl.
    ''' 
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <param name="pDecimals"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function to_decimal(ByVal pValue As String,
                                      pDecimals As Integer) As Decimal
        Dim pReturn As Decimal

        ' Empty input gives 0 without any parsing.
        If pValue = "" Then Return 0

        pReturn = 0
        'Aufgrund des verwendeten Spracheinstelllungen des Servers müssen zuerst die Dezimaltrennzeichen gleichgeschaltet werden
        Select Case 0.ToString("0.0").Substring(1, 1)
            Case ","
                pReturn = CDec(pValue.Replace(".", ","))
            Case "."
                pReturn = CDec(pValue.Replace(",", "."))
        End Select

        'Formatierung auf die angegebene Nachkommastellen
        If pDecimals >= 0 Then
            ' For pDecimals = 1 the pattern is "0.0": "1,26" becomes 1.26, prints as "1.3" and is
            ' read back as 1.3.
            Dim pFormat As String = "0." & New String("0", pDecimals)
            ' The one-argument overload passes -1, so this inner call does no further rounding and
            ' the recursion ends.
            pReturn = to_decimal(to_string(pReturn, pFormat))

        End If

        Return pReturn

    End Function

    ''' <summary>
    ''' -1 means the value is converted without rounding.
    ''' </summary>
    Public Shared Function to_decimal(ByVal _strValue As String) As Decimal

        Return to_decimal(_strValue, -1)

    End Function

    ''' <summary>
    ''' hole aus dem übergebenem Datum einen sql Eintrag für convert 
    ''' </summary>
    ''' <param name="strDate"></param> Datums String, z.B. "05.02.2022"
    ''' <returns>z.B. "CONVERT(date, '05.2.2022', 104)" </returns>
    ''' <remarks></remarks>
    Public Shared Function TransDate_toSQL(strDate As String) As String
        Dim strDateTime = "NULL"
        ' ------------ Datum -----------------------
        Dim pArrSplit_Date As String() = strDate.Split(".")
        ' Pads to exactly three parts, so missing parts are Nothing and fail IsNumeric, and parts
        ' after the third are dropped.
        ReDim Preserve pArrSplit_Date(2)
        If strDate = "" Then
            pArrSplit_Date(0) = Date.Now.Day
            pArrSplit_Date(1) = Date.Now.Month
            pArrSplit_Date(2) = Date.Now.Year
        End If

        ' This is the class's own IsNumeric: digits only, so "-1" or " 5" fail.
        If IsNumeric(pArrSplit_Date(0)) And IsNumeric(pArrSplit_Date(1)) And IsNumeric(pArrSplit_Date(2)) _
            And pArrSplit_Date(0) <> "" And pArrSplit_Date(1) <> "" And pArrSplit_Date(2) <> "" Then
            ' Wenn "30" und "02" korrekt übergeben ist
            Dim pVal_check1 As Boolean = pArrSplit_Date(0) >= 1 And pArrSplit_Date(0) <= 31 And pArrSplit_Date(1) >= 1 And pArrSplit_Date(1) <= 12
            ' auch nur Jahr "82" muß stimmen 
            Dim pVal_check2 As Boolean = pArrSplit_Date(2) <= DateTime.MaxValue.Year

            If pVal_check1 And pVal_check2 Then
                strDateTime = String.Format("CONVERT(date, '{0}.{1}.{2}', 104)", Right("00" & pArrSplit_Date(0), 2), Right("00" & pArrSplit_Date(1), 2), Right("0000" & pArrSplit_Date(2), 4))
            End If
        End If

        Return strDateTime
    End Function

    ''' <summary>
    ''' hole aus dem übergebenem Datum einen sql Eintrag für convert 
    ''' </summary>
    ''' <param name="dDateTime"></param> ein Datum 
    ''' <returns>z.B. "CONVERT(datetime, '13.07.2022 09:40:40', 104)" </returns>
    ''' <remarks></remarks>
    Public Shared Function TransDateTime_toSQL(dDateTime As Date) As String
        ' The key contains no '0', so to_string takes the date branch and the string overload
        ' parses the text back.
        Dim strDateTime As String =
            TransDateTime_toSQL(to_string(dDateTime, "dd.MM.yyyy HH:mm:ss"))
        Return strDateTime
    End Function

    ''' <summary>
    ''' hole aus dem übergebenem Datum einen sql Eintrag für convert 
    ''' </summary>
    ''' <param name="strDateTime"></param> Datums String "05.02.2022 09:40:40" oder "20.06.2022 09:41"
    ''' <returns>z.B. "CONVERT(datetime, '05.2.2022 09:40:40', 104)" oder "CONVERT(datetime, '05.2.2022 09:41:00', 104)"</returns>
    ''' <remarks></remarks>
    Public Shared Function TransDateTime_toSQL(strDateTime As String) As String
        ' The input is split at the first space into a date part and a time part. A missing part
        ' is filled from the current date or time, and a missing seconds part becomes 0. E.g.
        ' "20.06.2022 09:41" gives "CONVERT(datetime, '20.06.2022 09:41:00', 104)".
        Dim strTrans = "NULL"
        ' ------------ Datum -----------------------
        Dim pArrSplit_DateTime As String() = strDateTime.Split(" ")
            ' Ensures index 1 exists; it is Nothing when the input has no space.
            ReDim Preserve pArrSplit_DateTime(1)
            '13.07.2022 09:40:40
            Dim pArrSplit_Date As String() = pArrSplit_DateTime(0).Split(".")
            ReDim Preserve pArrSplit_Date(2)
            ' ------------ Zeit -----------------------
            Dim pArrSplit_Time As String() = If(pArrSplit_DateTime(1), "").Split(":")
            ReDim Preserve pArrSplit_Time(2)
            If pArrSplit_DateTime(0) = "" Then
                pArrSplit_Date(0) = Date.Now.Day
                pArrSplit_Date(1) = Date.Now.Month
                pArrSplit_Date(2) = Date.Now.Year
            End If
            If pArrSplit_DateTime(1) = "" Then
                ' Überschreibe wenn auch keine Zeit angegeben ist
                pArrSplit_Time(0) = Date.Now.Hour
                pArrSplit_Time(1) = Date.Now.Minute
                pArrSplit_Time(2) = Date.Now.Second
            End If
            If Not IsNumeric(pArrSplit_Time(2)) Then
                ' Setze die Sekunden auf Null,
                ' wenn die Zeiteingabe nur "20.06.2022 09:41" war 
                pArrSplit_Time(2) = 0
            End If

            If IsNumeric(pArrSplit_Date(0)) And IsNumeric(pArrSplit_Date(1)) And IsNumeric(pArrSplit_Date(2)) _
                And IsNumeric(pArrSplit_Time(0)) And IsNumeric(pArrSplit_Time(1)) And IsNumeric(pArrSplit_Time(2)) _
                And pArrSplit_Date(0) <> "" And pArrSplit_Date(1) <> "" And pArrSplit_Date(2) <> "" _
                And pArrSplit_Time(0) <> "" And pArrSplit_Time(1) <> "" And pArrSplit_Time(2) <> "" Then
                ' Wenn "30" und "02" korrekt übergeben ist
                Dim pVal_check1 As Boolean = pArrSplit_Date(0) >= 1 And pArrSplit_Date(0) <= 31 And pArrSplit_Date(1) >= 1 And pArrSplit_Date(1) <= 12
                ' auch nur Jahr "82" muß stimmen 
                Dim pVal_check2 As Boolean = pArrSplit_Date(2) <= DateTime.MaxValue.Year
                ' auch Zeit muß stimmen
                '00:00:00
                Dim pVal_check3 As Boolean = pArrSplit_Time(0) < 24 And pArrSplit_Time(1) < 60 And pArrSplit_Time(2) < 60

                If pVal_check1 And pVal_check2 And pVal_check3 Then


                    strTrans = String.Format("CONVERT(datetime, '{0}.{1}.{2} {3}:{4}:{5}', 104)",
                        Right("00" & pArrSplit_Date(0), 2), Right("00" & pArrSplit_Date(1), 2), Right("0000" & pArrSplit_Date(2), 4),
                        Right("00" & pArrSplit_Time(0), 2), Right("00" & pArrSplit_Time(1), 2), Right("00" & pArrSplit_Time(2), 2))
                End If
        End If
        Return strTrans

    End Function

    ''' <summary>
    ''' Nothing gives False, but an empty string gives True because it has no non-digit characters.
    ''' </summary>
    Public Shared Function IsNumeric(value As String) As Boolean
        If value Is Nothing Then Return False
        Return value.All(AddressOf Char.IsNumber)
    End Function

    ''' <summary>
    ''' Unlike Strings.Right, this returns "" when cnt exceeds the length. Callers prefix "00" or
    ''' "0000" so the padded text is always long enough.
    ''' </summary>
    Public Shared Function Right(value As String, cnt As Integer) As String
        If value = "" Then Return value
        If cnt > value.Length Then Return ""
        Return value.Substring(value.Length - cnt)
    End Function

    Public Shared Function Left(value As String, cnt As Integer) As String
        If value = "" Then Return value
        If cnt > value.Length Then Return ""
        Return value.Substring(0, cnt)
    End Function

    ''' <summary>
    ''' cnt is a 1-based start position, as in Visual Basic.
    ''' </summary>
    Public Shared Function Mid(value As String, cnt As Integer) As String
        If value = "" Then Return value
        If cnt > value.Length Then Return ""
        Return value.Substring(cnt - 1)
    End Function

    ''' <summary>
    ''' Erstellt einen Sring länge lenght aus der Ausgangzeichenfolge value beginnend ab der angegebenen Position cnt
    ''' </summary>
    ''' <param name="value"></param>
    ''' <param name="cnt"></param>
    ''' <param name="length"></param> Länge der Zieltext
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Mid(value As String, cnt As Integer, length As Integer) As String
        If value = "" Then Return value
        If cnt > value.Length Then Return ""
        ' Throws if cnt - 1 + length runs past the end of value.
        Return value.Substring(cnt - 1, length)
    End Function

    ''' <summary>
    ''' Findet in value die searchChar-Position. Bemerkung: Visual Basic zählt ab 1.
    ''' </summary>
    Public Shared Function InStr(value As String, searchChar As String) As Integer
        ' Returns 0 for empty input or no match, otherwise a 1-based position, e.g. "abc" and "b"
        ' give 2.
        If value = "" Then Return Nothing
        Dim index = value.IndexOf(searchChar)
        If index >= 0 Then
            Return index + 1
        Else
            Return Nothing
        End If
    End Function

End Class
End Namespace
