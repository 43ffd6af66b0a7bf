' Shared helpers for geographic coordinate text. They turn degrees-minutes-seconds strings into
' decimal degrees and back. They rewrite loosely typed DMS input into a fixed "DDMMSS<sep>FF"
' digit layout, check value ranges for WGS84 and Swiss grid numbers, and pull coordinate pairs out
' of a list string. The class keeps no state between calls. Most conversions read the current
' culture's decimal separator from Format(0, "0.0") and rewrite "." or "," to it before
' converting, so the same input can give differently punctuated text on different machines.
Imports System.Text.RegularExpressions
Imports DotSpatial.Data
Imports DotSpatial.Projections

Public Class C_GeoComm
    ''' <summary>
    ''' The pattern is not anchored, so it finds the first number anywhere in the text. Minutes and
    ''' seconds are optional, each number may be signed or fractional, and the trailing N/S/E/W
    ''' letter is optional too. "46 57 3.2 N" gives Deg1=46, Min1=57, Sec1=3.2, Dir1=N.
    ''' </summary>
    Const CoordinateRegex As String = "(?<Deg1>[+-]?(?:\d+\.?\d*|\d*\.?\d+)[\r\n]*)[°Dd\s]*(?<Min1>[+-]?(?:\d+\.?\d*|\d*\.?\d+)[\r\n]*)?[°'′Mm\s]*(?<Sec1>[+-]?(?:\d+\.?\d*|\d*\.?\d+)[\r\n]*)?[\""″\s]*(?<Dir1>[NnSsEeWw])?"

    Public Shared Function Parse(coordinate As String) As String
        ' Nothing, blank input and unparsable text each raise a different exception type.
        If coordinate Is Nothing Then Throw New ArgumentNullException(NameOf(coordinate))

        If String.IsNullOrWhiteSpace(coordinate) = True Then Throw New ArgumentException("Value was empty", NameOf(coordinate))

        Dim result As String = ""
        If TryParse(coordinate, result) = False Then
            Throw New FormatException($"Coordinate ({coordinate}) is not a supported format.")
        End If

        Return result
    End Function
    ''' <summary>
    ''' On failure this returns Nothing rather than raising, because the two-argument overload sets
    ''' result to Nothing.
    ''' </summary>
    Public Shared Function TryParse(coordinate As String) As String
        Dim result As String = ""
        TryParse(coordinate, result)

        Return result
    End Function
    Public Shared Function TryParse(coordinate As String, ByRef result As String) As Boolean
        Dim match As Match = Regex.Match(coordinate, CoordinateRegex)

        If match.Success = True Then
            ' Deg1 always matches when the regex succeeds, so a plain Parse is used here, while
            ' the optional groups use TryParse and may be empty.
            Dim degrees As Double = Double.Parse(match.Groups("Deg1").Value, System.Globalization.CultureInfo.InvariantCulture)
            Dim decimal1 As Double = 0

            ' Minutes and seconds are added as fractions of a degree. "46 57 3.2 N" gives 46 +
            ' 57/60 + 3.2/3600 ≈ 46.950889.
            If Double.TryParse(match.Groups("Min1").Value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, decimal1) = True Then degrees += decimal1 / 60
            If Double.TryParse(match.Groups("Sec1").Value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, decimal1) = True Then degrees += decimal1 / 3600

            ' Only S or W flips the sign. A missing letter or N/E leaves the value as parsed,
            ' including a leading minus.
            Dim dirNegative = If(Regex.IsMatch(match.Groups("Dir1").Value, "[SsWw]") = True, -1, 1)

            ' Because of the OrElse, any total between -180 and 180 inclusive is accepted.
            If (degrees <= 90 AndAlso degrees >= -90) OrElse (degrees <= 180 AndAlso degrees >= -180) Then
                ' The Double is stored into a String, so its text follows the current culture.
                result = degrees * dirNegative
                Return True
            End If

        End If

        result = Nothing
        Return False
    End Function
    ''' <summary>
    ''' Each branch either formats "DDMMSS&lt;sep&gt;FF" itself, hands the work to the decimal
    ''' converters, or returns the input unchanged, depending on which marks are present.
    ''' </summary>
    Public Shared Function NormalizeCoordinate(v As String) As String
        v = Trim(v)

        Dim degr = "", min = ""
        Dim sec() As String = {}

        If InStr(v, "°") <> 0 Then
            degr = Mid(v, 1, InStr(v, "°") - 1)

            ' This branch handles the typographic minute mark ’. If no " follows, only degrees and
            ' minutes come back as four digits, for example "46°57’" gives "4657".
            If (InStr(v, "’") <> 0) Then
                min = Mid(v, InStr(v, "°") + 1, InStr(v, "’") - InStr(v, "°") - 1)

                If (InStr(v, """") <> 0) Then
                    sec = Mid(v, InStr(v, "’") + 1, InStr(v, """") - InStr(v, "’") - 1).Replace(",", ".").Split(".")

                Else
                    NormalizeCoordinate = Right("00" & degr.Trim, 2) & Right("00" & min.Trim, 2)
                    Exit Function
                End If

            ElseIf (InStr(v, "'") <> 0) Then
                min = Mid(v, InStr(v, "°") + 1, InStr(v, "'") - InStr(v, "°") - 1)

                Dim x = v.ToCharArray().Count(Function(c) c = "'")
                If x = 2 Then
                    Dim f = v.IndexOf("'"c)
                    sec = v.Substring(f + 1, v.IndexOf("'"c, f + 1) - f - 1) _
                           .Replace(",", ".").Split(".")
                End If

            Else
                ' With a ° but no minute mark, the rest is passed as space-separated numbers. "46°
                ' 57.5" becomes "46 57.5", which gives 46 + 57.5/60 ≈ 46.958333.
                NormalizeCoordinate = ConvertDMSToDecimal(degr.Trim & " " & Mid(v, InStr(v, "°") + 1).Trim)
                Exit Function
            End If

            ' This forces exactly two elements, whole seconds and fraction. Missing parts become
            ' Nothing and are blanked below, so "46°57'" gives "465700" plus the separator and
            ' "00". Any third part is dropped.
            ReDim Preserve sec(1)

            If (sec(0) Is Nothing) Then
                sec(0) = ""
            End If

            If (sec(1) Is Nothing) Then
                sec(1) = ""
            End If

            ' Mid(Format(0, "0.0"), 2, 1) is the current culture's decimal separator, so
            ' "46°57’3,2"" gives "465703.20" on a machine that uses a dot.
            NormalizeCoordinate = degr.Trim.PadLeft(2, "0"c) & Right("00" & min.Trim, 2) & Right("00" & sec(0).Trim, 2) & Mid(Format(0, "0.0"), 2, 1) & sec(1).Trim.PadRight(2, "0"c)

        Else
            ' Two dots are read as field separators, so "46.57.3" is retried as "46 57 3" and
            ' gives "465703" plus the separator and "00".
            Dim x2 = v.ToCharArray().Count(Function(c) c = ".")
            If x2 = 2 Then
                NormalizeCoordinate = NormalizeCoordinate(Replace(v, ".", " "))

            Else
                Dim s = Split(v, " ")
                ' Three space-separated fields are formatted directly. The seconds field may use
                ' either "." or "," before its fraction.
                If (UBound(s) = 2) Then
                    degr = s(0)
                    min = s(1)
                    ReDim Preserve sec(1)

                    If (InStr(s(2), ".") <> 0) Then
                        sec(0) = Mid(s(2), 1, InStr(s(2), ".") - 1)
                        sec(1) = Mid(s(2), InStr(s(2), ".") + 1)
                    ElseIf (InStr(s(2), ",") <> 0) Then
                        sec(0) = Mid(s(2), 1, InStr(s(2), ",") - 1)
                        sec(1) = Mid(s(2), InStr(s(2), ",") + 1)
                    Else
                        sec(0) = s(2)
                        sec(1) = ""
                    End If

                    NormalizeCoordinate = degr.Trim().PadLeft(2, "0"c) & Right("00" & min.Trim, 2) & Right("00" & sec(0).Trim, 2) & Mid(Format(0, "0.0"), 2, 1) & sec(1).Trim.PadRight(2, "0"c)
                ElseIf (UBound(s)) <> 0 Then
                    ' Two, or four or more, fields go to the decimal conversion. A single field is
                    ' returned as typed.
                    NormalizeCoordinate = ConvertDMStoDecimalString(v)
                Else
                    NormalizeCoordinate = v
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Only when °, ’ and " are all present is the digit layout produced. Anything else is
    ''' converted to decimal degrees text.
    ''' </summary>
    Public Shared Function ConvertDMStoDecimalString(v As String) As String
        If (InStr(v, "°") <> 0 And InStr(v, "’") <> 0 And InStr(v, """") <> 0) Then
            Dim degr = Mid(v, 1, InStr(v, "°") - 1)
            Dim min = Mid(v, InStr(v, "°") + 1, InStr(v, "’") - InStr(v, "°") - 1)
            Dim sec() As String = Mid(v, InStr(v, "’") + 1, InStr(v, """") - InStr(v, "’") - 1).Replace(",", ".").Split(".")

            ReDim Preserve sec(1)

            If (sec(1) Is Nothing) Then
                sec(1) = ""
            End If

            ConvertDMStoDecimalString = degr.Trim.PadLeft(2, "0"c) & Right("00" & min.Trim, 2) & Right("00" & sec(0).Trim, 2) & Mid(Format(0, "0.0"), 2, 1) & sec(1).Trim.PadRight(2, "0"c)
        Else
            ConvertDMStoDecimalString = ConvertDMSToDecimal(v)
        End If
    End Function

    ''' <summary>
    ''' Each part goes through an implicit or CDbl conversion. Seconds first get their separator set
    ''' to the culture's, and any conversion failure returns "". The sum passes through
    ''' ConvertStringToDecimal before returning as text. "46","30","36" gives 46 + 0.5 + 0.01 =
    ''' 46.51.
    ''' </summary>
    Private Shared Function ConvertDMSToDecimal(Degrees As String, Minutes As String, Seconds As String) As String
        Dim result As String
        Dim sDiz = Mid(Format(0, "0.0"), 2, 1)

        Try
            Dim dDeg As Decimal = Degrees
            Dim dMin As Decimal = CDbl(Minutes) / 60
            Dim dSec As Decimal = CDbl(Seconds.Replace(".", sDiz).Replace(",", sDiz)) / 3600
            result = dDeg + dMin + dSec
            result = ConvertStringToDecimal(result)

        Catch ex As Exception
            result = ""
        End Try


        Return result
    End Function

    ''' <summary>
    ''' The input is split on single spaces, so doubled spaces leave empty fields that fail
    ''' IsNumeric, and the result is then "".
    ''' </summary>
    Private Shared Function ConvertDMSToDecimal(strValue As String) As String
        Dim strAppoggio As String = ""
        Dim strAppoggio2() As String = Split(Trim(strValue), " ")

        ' Two fields are read as degrees and decimal minutes, with seconds passed as 0. Only the
        ' last field has its separator adjusted to the culture.
        If UBound(strAppoggio2) = 1 Then
            Select Case Mid(Format(0.5, "0.0"), 2, 1)
                Case ","
                    strAppoggio2(1) = strAppoggio2(1).Replace(".", ",")
                Case "."
                    strAppoggio2(1) = strAppoggio2(1).Replace(",", ".")
            End Select

            If IsNumeric(strAppoggio2(0)) And IsNumeric(strAppoggio2(1)) Then
                strAppoggio = ConvertDMSToDecimal(strAppoggio2(0), strAppoggio2(1), 0)
            End If
        ElseIf (UBound(strAppoggio2) >= 2) Then
            Select Case Mid(Format(0.5, "0.0"), 2, 1)
                Case ","
                    strAppoggio2(2) = strAppoggio2(2).Replace(".", ",")
                Case "."
                    strAppoggio2(2) = strAppoggio2(2).Replace(",", ".")
            End Select

            If IsNumeric(strAppoggio2(0)) And IsNumeric(strAppoggio2(1)) And IsNumeric(strAppoggio2(2)) Then
                strAppoggio = ConvertDMSToDecimal(strAppoggio2(0), strAppoggio2(1), strAppoggio2(2))
            End If
        Else
            ' A single field comes back unchanged, numeric or not.
            strAppoggio = strValue
        End If

        Return strAppoggio
    End Function

    ''' <summary>
    ''' A pair passes if it fits the six-digit ranges directly, or the seven-digit form with a
    ''' leading 2 and 1.
    ''' </summary>
    Public Shared Function IsSwissCoordiantes(strLatitValue As Integer, strLongitValue As Integer) As Boolean
        If IsSwissCoordiantes_CH03(strLatitValue, strLongitValue) Then
            IsSwissCoordiantes = True
        ElseIf IsSwissCoordiantes_CH95(strLatitValue, strLongitValue) Then
            IsSwissCoordiantes = True
        Else
            IsSwissCoordiantes = False
        End If
    End Function

    ''' <summary>
    ''' The pair passes only if longitude is between 450000 and 880000 and latitude between 50000
    ''' and 330000, inclusive. For example 600000/200000 returns True.
    ''' </summary>
    Public Shared Function IsSwissCoordiantes_CH03(strLatitValue As Integer, strLongitValue As Integer) As Boolean
        Dim minLong As Integer = 880000
        Dim maxLong As Integer = 450000

        Dim minLat As Integer = 330000
        Dim maxLat As Integer = 50000

        If strLongitValue < maxLong Or strLongitValue > minLong Or Not IsNumeric(strLongitValue) Then
            Return False
        End If

        If strLatitValue < maxLat Or strLatitValue > minLat Or Not IsNumeric(strLatitValue) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The leading digit is removed and the rest is checked against the six-digit ranges.
    ''' 2600000/1200000 becomes 600000/200000, which passes, while 2600000/200000 fails because
    ''' latitude does not start with 1.
    ''' </summary>
    Public Shared Function IsSwissCoordiantes_CH95(strLatitValue As Integer, strLongitValue As Integer) As Boolean
        If Not strLongitValue.ToString.StartsWith("2"c) Then
            Return False
        End If

        If Not strLatitValue.ToString.StartsWith("1"c) Then
            Return False

        End If

        Dim strLongit As String = strLongitValue.ToString.Substring(1)

        Return IsSwissCoordiantes_CH03(strLatitValue.ToString.Substring(1), strLongit)
    End Function

    ''' <summary>
    ''' Both values must be non-blank and numeric. Latitude must then lie within -90..90 and
    ''' longitude within -180..180, bounds included.
    ''' </summary>
    Public Shared Function IsValidWGS84(strLatitValue As String, strLongitValue As String) As Boolean
        Dim functionReturnValue As Boolean = True

        If Trim(strLatitValue) = "" OrElse Not IsNumeric(strLatitValue) Then
            Return False
        End If

        If Trim(strLongitValue) = "" OrElse Not IsNumeric(strLongitValue) Then
            Return False
        End If

        Dim wrkLat As Decimal = ConvertStringToDecimal(strLatitValue)
        Dim wrkLong As Decimal = ConvertStringToDecimal(strLongitValue)

        If wrkLat < -90 OrElse wrkLat > 90 Then
            Return False
        End If

        If wrkLong < -180 OrElse wrkLong > 180 Then
            Return False
        End If

        Return functionReturnValue
    End Function

    ''' <summary>
    ''' The sign is dropped and zero gives "". 46.51 splits into 46 degrees, 0.51*60 = 30.6 gives 30
    ''' minutes, and 0.6*60 = 36 gives 36 seconds. With 0 places the result is 46°30’36".
    ''' </summary>
    Public Shared Function DegreesMinutesSecondsFromDecimal(Value As Decimal, DecimalPlaces As Integer, CutZeros As Boolean) As String
        If Value = 0 Then
            Return ""
        Else
            Value = Math.Abs(Value)
            Dim Degrees As Integer = Convert.ToInt32(Math.Truncate(Value))
            Value -= Degrees

            Dim Minutes As Integer = Convert.ToInt32(Math.Truncate(Value * 60))
            Value = (Value * 60) - Minutes

            Dim Seconds As Double = Convert.ToDouble(Math.Truncate(Value * 60))
            Value = (Convert.ToDouble(Value * 60)) - Seconds
            ' Seconds are rounded to DecimalPlaces here. A value of 59.996 with two places becomes
            ' 60.00, and the checks below carry that into minutes and then degrees.
            Seconds = Format(Seconds + Convert.ToDouble(Value), "0" & IIf(DecimalPlaces = 0, "", "." + StrDup(DecimalPlaces, "0")))

            If Seconds >= 60 Then
                Minutes += 1
                Seconds -= 60
            End If

            If Minutes >= 60 Then
                Degrees += 1
                Minutes -= 60
            End If

            If CutZeros = True Then
                ' Commas become dots so the output always uses a dot. RemoveZero then trims
                ' "36.50" to "36.5".
                Return Format(Degrees, "00") & "°" & Format(Minutes, "00") & "’" & RemoveZero(Format(Seconds, "00" & IIf(DecimalPlaces = 0, "", "." + StrDup(DecimalPlaces, "0"))).ToString.Replace(",", ".")) & """"
            Else
                Return Format(Degrees, "00") & "°" & Format(Minutes, "00") & "’" & Format(Seconds, "00" & IIf(DecimalPlaces = 0, "", "." + StrDup(DecimalPlaces, "0"))).ToString.Replace(",", ".") & """"
            End If
        End If
    End Function

    ''' <summary>
    ''' This uses the same split as the string overload, but seconds always round to two places. The
    ''' parts are returned through the ByRef arguments. For zero it returns False and leaves them
    ''' untouched.
    ''' </summary>
    Public Shared Function DegreesMinutesSecondsFromDecimal(Value As Decimal, ByRef degree As Decimal, ByRef min As Decimal, ByRef sec As Decimal) As Boolean
        If Value = 0 Then
            Return False
        Else
            Value = Math.Abs(Value)
            Dim Degrees As Integer = Convert.ToInt32(Math.Truncate(Value))
            Value -= Degrees

            Dim Minutes As Integer = Convert.ToInt32(Math.Truncate(Value * 60))
            Value = (Value * 60) - Minutes

            Dim Seconds As Double = Convert.ToDouble(Math.Truncate(Value * 60))
            Value = (Convert.ToDouble(Value * 60)) - Seconds
            Seconds = Format(Seconds + Convert.ToDouble(Value), "0" & IIf(False, "", "." + StrDup(2, "0")))

            If Seconds >= 60 Then
                Minutes += 1
                Seconds -= 60
            End If

            If Minutes >= 60 Then
                Degrees += 1
                Minutes -= 60
            End If

            degree = Format(Degrees, "00")
            min = Format(Minutes, "00")
            sec = Format(Seconds, "00" & IIf(False, "", "." + StrDup(2, "0"))).ToString

            Return True
        End If
    End Function

    Public Shared Function DegreesMinutesFromDecimal(Value As Decimal, DecimalPlaces As Integer, CutZeros As Boolean) As String
        If Value <> 0 Then
            Dim Absolute As Decimal = Math.Abs(Value)
            ' Minutes keep their fraction instead of splitting off seconds. 46.75 gives 45 minutes
            ' and prints 46°45’.
            Dim Decimals As Decimal = (Absolute - Math.Truncate(Absolute)) * 60
            Dim Whole As Decimal = Math.Truncate(Absolute)

            ' Minutes that would round up to 60 at the requested precision carry into degrees.
            ' 46.99999 with 2 places gives 59.9994, which rounds to 60.00, so the output is
            ' 47°00’.
            If Math.Round(Decimals, DecimalPlaces, MidpointRounding.AwayFromZero) >= 60 Then
                Whole += 1
                Decimals = 0
            End If

            If CutZeros = True Then
                Return Format(Whole, "00") & "°" & RemoveZero(Format(Decimals, "00" & IIf(DecimalPlaces = 0, "", "." + StrDup(DecimalPlaces, "0"))).Replace(",", ".")) & "’"
            Else
                Return Format(Whole, "00") & "°" & Format(Decimals, "00" & IIf(DecimalPlaces = 0, "", "." + StrDup(DecimalPlaces, "0"))).Replace(",", ".") & "’"
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' This formats the absolute value with a dot separator. Zero gives "".
    ''' </summary>
    Public Shared Function DegreesFromDecimal(Value As Decimal, DecimalPlaces As Integer, CutZeros As Boolean) As String
        If Value <> 0 Then
            DegreesFromDecimal = Format(Math.Abs(Value), "0" & IIf(DecimalPlaces = 0, "", "." + StrDup(DecimalPlaces, "0"))).Replace(",", ".")
            If CutZeros = True Then
                DegreesFromDecimal = RemoveZero(DegreesFromDecimal)
            End If
        Else
            DegreesFromDecimal = ""
        End If
    End Function

    ''' <summary>
    ''' Empty minutes or seconds count as 0, and any failed conversion returns 0 instead of raising.
    ''' The sum is returned as a Decimal, not as text.
    ''' </summary>
    Public Shared Function DegreesMinutesSecondsToDecimal(Degrees As String, Minutes As String, Seconds As String) As Decimal
        Dim result As Decimal
        Dim sDiz = Mid(Format(0, "0.0"), 2, 1)

        Try
            Dim dDeg As Decimal = Degrees
            Dim dMin As Decimal = 0
            If Minutes <> "" Then dMin = CDbl(Minutes) / 60
            Dim dSec As Decimal = 0
            If Seconds <> "" Then dSec = CDbl(Seconds.Replace(".", sDiz).Replace(",", sDiz)) / 3600
            result = dDeg + dMin + dSec

        Catch ex As Exception
            result = 0
        End Try

        Return result
    End Function

#Region "Support to DegreesMinutesSeconds"
    ''' <summary>
    ''' Trailing zeros are trimmed only when a dot is present, and a dot left bare is removed too.
    ''' "36.00" becomes "36", and "3600" is left as is.
    ''' </summary>
    Private Shared Function RemoveZero(Value As String) As String
        If InStr(Value, ".") = 0 Then Return Value
        While Value.Length > 0
            If Mid(Value, Value.Length) = "." Then
                Value = Mid(Value, 1, Value.Length - 1)
                Exit While
            ElseIf Mid(Value, Value.Length) <> "0" Then
                Exit While
            Else
                Value = Mid(Value, 1, Value.Length - 1)
            End If
        End While
        Return Value
    End Function


#End Region

    ''' <summary>
    ''' Empty text gives 0. Otherwise "." or "," is swapped to the culture's separator before CDec,
    ''' so "46.51" reads as 46.51 on either kind of machine.
    ''' </summary>
    Public Shared Function ConvertStringToDecimal(_strValue As String) As Double
        Dim functionReturnValue As Double = 0
        If _strValue = "" Then
            Return 0
        End If
        Select Case Mid(Format(0, "0.0"), 2, 1)
            Case ","
                functionReturnValue = CDbl(CDec(Replace(_strValue, ".", ",")))
            Case "."
                functionReturnValue = CDbl(CDec(Replace(_strValue, ",", ".")))
        End Select
        Return functionReturnValue
    End Function

    Public Shared Function GetPointsFromString(strValue As String, Optional strSeparator As String = ",") As Double()
        Dim areaArray() As Double = {}
        ' This is the index of the first digit or of a minus sign followed by a digit. It is 0
        ' when there is no digit.
        Dim inPos = Regex.Match(strValue, "-?\d").Index

        ' Trailing characters are cut until the last one is numeric, for example the closing
        ' brackets of "((7.1 46.2, 7.3 46.4))".
        For i As Integer = strValue.Length - 1 To 1 Step -1
            If IsNumeric(Right(strValue, 1)) Then
                Exit For
            Else
                strValue = Left(strValue, strValue.Length - 1)
            End If
        Next

        Dim blStringColl() As String = {}
        blStringColl = Split(strValue.Substring(inPos, strValue.Length - inPos), strSeparator, -1)

        For j As Integer = 0 To blStringColl.Length - 1
            ' Inside each piece, spaces and commas both become "|", so "7.1 46.2" becomes
            ' "7.1|46.2". Doubled spaces leave an empty field, which converts to 0.
            blStringColl(j) = Trim(blStringColl(j)).Replace(" ", "|").Trim.Replace(",", "|")
        Next

        ' The array starts with one element. With no pairs it comes back as a single 0.
        ReDim areaArray(0 To 0)
        Dim blPos As Integer = 0

        For j As Integer = 0 To blStringColl.Length - 1
            If InStr(blStringColl(j), "|") <> 0 Then
                ' Each pair grows the array by two slots from blPos. "7.1 46.2, 7.3 46.4" fills
                ' indices 0-1 and then 2-3, giving [7.1, 46.2, 7.3, 46.4]. Pieces without "|" add
                ' nothing, and only the first two fields of a piece are used.
                ReDim Preserve areaArray(blPos + 1)
                areaArray(blPos) = ConvertStringToDecimal(Split(blStringColl(j), "|")(0))
                areaArray(blPos + 1) = ConvertStringToDecimal(Split(blStringColl(j), "|")(1))
                blPos = UBound(areaArray) + 1
            End If
        Next

        Return areaArray
    End Function
End Class
