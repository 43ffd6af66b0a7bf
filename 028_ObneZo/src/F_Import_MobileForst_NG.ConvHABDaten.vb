' Turns one row of the gvHolzdaten grid into SQL value text for a given target column code,
' resolving reference IDs from the form's lookup tables (dtHabart, dtPolter, dtHA and others),
' normalising numbers and quoting text. ConvHABDaten dispatches on the code, calling
' NumericLiteral for numbers and IDfromDt for table lookups. ConvHABDatenNotEmpty wraps it so that
' any empty result becomes the literal NULL.
Partial Public Class F_Import_MobileForst_NG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Disable Warning IDE1006 ' Benennungsstile
#Enable Warning IDE1006 ' Benennungsstile

    Private Function ConvHABDatenNotEmpty(Code As String, row As String) As String
        Dim ret As String = ConvHABDaten(Code, row)
        ' Empty means no usable value, such as a failed lookup, an unparsable number or a row
        ' whose ID_TYPE is not 1. It is written as SQL NULL.
        If ret = "" Then ret = "NULL"
        Return ret
    End Function
    Private Function ConvHABDaten(Code As String, row As String) As String
        Dim ret As String = ""
        Select Case Code
            Case "ID_T_HABART" : ret = IDfromDt(dtHabart, Code, 1)
            ' Rows whose ID_TYPE is not 1 get no value. Otherwise the lookup uses EINZELSTAMM_CALC
            ' as a flag column name, not as a cell value.
            Case "ID_T_ERFASSUNGSART" : If gvHolzdaten.GetRowCellValue(CInt(row), "ID_TYPE").ToString <> 1 Then ret = "" Else ret = IDfromDt(dtErfart, Code, "EINZELSTAMM_CALC")
            Case "ID_POLTER" : ret = IDfromDt(dtPolter, Code, gvHolzdaten.GetRowCellValue(CInt(row), "POLTER").ToString)
            Case "ID_LOS_KOPF" : ret = IDfromDt(dtLos, Code, gvHolzdaten.GetRowCellValue(CInt(row), "LOS").ToString)
            Case "ID_T_HOLZART" : ret = IDfromDt(dtHA, Code, gvHolzdaten.GetRowCellValue(CInt(row), "HA").ToString)
            Case "ID_T_HOLZSORTE" : ret = IDfromDt(dtHS, Code, gvHolzdaten.GetRowCellValue(CInt(row), "HS").ToString)
            Case "ID_T_GKL" : ret = IDfromDt(dtGKL, Code, gvHolzdaten.GetRowCellValue(CInt(row), "GKL").ToString)
            Case "ID_T_STKL" : ret = IDfromDt(dtSTKL, Code, gvHolzdaten.GetRowCellValue(CInt(row), "STKL").ToString)
            Case "ID_T_ME" : ret = IDfromDt(dtME, Code, "FM")
            Case "ID_T_RINDENKENNZ" : ret = IDfromDt(dtRinde, Code, gvHolzdaten.GetRowCellValue(CInt(row), "ENTR").ToString)
            Case "LAENGE" : ret = NumericLiteral(gvHolzdaten.GetRowCellValue(CInt(row), "LANG").ToString)
            Case "DM" : ret = NumericLiteral(gvHolzdaten.GetRowCellValue(CInt(row), "DM").ToString)
            Case "MENGE" : If gvHolzdaten.GetRowCellValue(CInt(row), "ID_TYPE").ToString <> 1 Then ret = "" Else ret = NumericLiteral(gvHolzdaten.GetRowCellValue(CInt(row), "FM").ToString)
            Case "STK" : ret = NumericLiteral(gvHolzdaten.GetRowCellValue(CInt(row), "STUECK").ToString)
            Case "RINDE_WERT" : ret = NumericLiteral(gvHolzdaten.GetRowCellValue(CInt(row), "RiAb").ToString)
            ' The Integer result is stored as text. An RiAbArt of "c" gives "0" and any other
            ' value gives "1".
            Case "RINDE_PROZENT" : ret = If(gvHolzdaten.GetRowCellValue(CInt(row), "RiAbArt").ToString <> "c", 1, 0)
            ' Single quotes are doubled so the text stays one SQL string literal.
            Case "GUID" : ret = "'" & gvHolzdaten.GetRowCellValue(CInt(row), "UUID").ToString.Replace("'", "''") & "'"
            Case "BEMERKUNG" : ret = "'" & gvHolzdaten.GetRowCellValue(CInt(row), "Bemerk").ToString.Replace("'", "''") & "'"
            Case "UFAKT" : ret = If(gvHolzdaten.GetRowCellValue(CInt(row), "ID_TYPE").ToString() <> 1, "", 1)
            Case "KUBATUR" : ret = If(gvHolzdaten.GetRowCellValue(CInt(row), "ID_TYPE").ToString() <> 1, "", NumericLiteral(gvHolzdaten.GetRowCellValue(CInt(row), "FM").ToString))
            Case "MANUEL_KUBATUR_UFAKT" : ret = If(gvHolzdaten.GetRowCellValue(CInt(row), "ID_TYPE").ToString() <> 1, "", 1)
        End Select

        ' An empty UUID or Bemerk cell quotes to '' here, and that is reduced to empty so the
        ' wrapper emits NULL.
        If ret = "''" Then ret = ""
        Return ret
    End Function

    Private Function NumericLiteral(value As String) As String
        ' A decimal comma becomes a point, so "12,5" returns "12.5". "1.234,5" becomes "1.234.5",
        ' fails to parse and returns "".
        Dim s As String = value.Replace(",", ".")
        Dim d As Decimal
        If Decimal.TryParse(s, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, d) Then Return s
        Return ""
    End Function

    Private Function IDfromDt(dt As DataTable, Code As String, value As String) As String
        Dim ret As String = ""
        ' An empty key returns "" at once, before any scan, even for codes whose match ignores the
        ' key.
        If value = "" Then Return ret
        For i As Integer = 0 To dt.Rows.Count - 1
            Select Case Code
                ' The scan is linear and returns the ID of the first matching row. If nothing
                ' matches, the result stays "".
                Case "ID_T_HOLZART", "ID_T_HOLZSORTE", "ID_T_GKL", "ID_T_STKL", "ID_T_RINDENKENNZ" : If dt.Rows(i)("KURZ") = value Then ret = dt.Rows(i)("ID") : Exit For
                ' Here value names a Boolean column, so "FM" picks the first row whose FM flag is
                ' set.
                Case "ID_T_ME" : If dt.Rows(i)(value) = True Then ret = dt.Rows(i)("ID") : Exit For
                ' The key is ignored, and the first row flagged STANDART wins.
                Case "ID_T_HABART" : If dt.Rows(i)("STANDART") = True Then ret = dt.Rows(i)("ID") : Exit For
                Case "ID_T_ERFASSUNGSART" : If dt.Rows(i)(value) = True Then ret = dt.Rows(i)("ID") : Exit For
                Case "ID_POLTER" : If dt.Rows(i)("NUMMER") = value Then ret = dt.Rows(i)("ID") : Exit For
                Case "ID_LOS_KOPF" : If dt.Rows(i)("LOSNR") = value Then ret = dt.Rows(i)("ID") : Exit For
            End Select
        Next
        Return ret
    End Function

End Class
