' Turns an XML filter description into SQL value tuples, one per recognised field.
' getImportFilterINS walks the filter's children: an Address child with nested address-type groups
' is resolved through dtFieldsAdr and dtFields with the type suffixed "_ADR", and any other child
' is looked up in dtFields by name and type. Each matched row and its element go to GetSQLField,
' which builds the tuple using ValueToSQL and GetChildElementValue for quoting and defaults.
' Elements without a matching field row are skipped.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports CalbeTra


Partial Public Class C_LogistikAppConfig

  ''' <summary>
  ''' Returns the first dtFields row whose FELD_NAME and TYP both equal the arguments, or Nothing.
  ''' </summary>
  Private Function getJalveviaField(strFieldName As String, strTyp As String) As DataRow

    Return dtFields.AsEnumerable().Select(Function(r) r).Where(Function(w) w.Field(Of String)("FELD_NAME") = strFieldName And w.Field(Of String)("TYP") = strTyp).FirstOrDefault()

  End Function


  Private Function getImportJalveviaFieldAdr(strJALVEVIAName As String, strFieldName As String, strTyp As String) As DataRow

    ' The address-type row is found by the name of the XML grouping element; its ID then narrows
    ' the field lookup below.
    Dim drJALVEVIAAdr As DataRow = dtFieldsAdr.AsEnumerable().Select(Function(r) r).Where(Function(w) w.Field(Of String)("TYP_ENG") = strJALVEVIAName).FirstOrDefault()

    If drJALVEVIAAdr Is Nothing Then
      Return Nothing
    End If

    Dim intJalveviaAdressTypID As Integer = drJALVEVIAAdr("ID").ToString()

    ' Rows without ID_T_JALVEVIA_ADRESS_TYP never match here. If several rows match, only the first is
    ' returned.
    Return dtFields.AsEnumerable().Select(Function(r) r).Where(Function(w) w.Field(Of String)("FELD_NAME") = strFieldName And
                                                                            (If(w.Field(Of Integer?)("ID_T_JALVEVIA_ADRESS_TYP") Is Nothing, False, w.Field(Of Integer?)("ID_T_JALVEVIA_ADRESS_TYP") = intJalveviaAdressTypID)) And
                                                                            w.Field(Of String)("TYP") = strTyp).FirstOrDefault()

  End Function


  Private Function getImportFilterINS(ConfigID As Integer, typ As String, elFilter As XElement) As List(Of String)

    getImportFilterINS = New List(Of String)
    Dim arrFiltersData As List(Of XElement) = elFilter.Elements().Select(Function(e) e).ToList()

    For i As Integer = 0 To arrFiltersData.Count - 1
      Dim elName As String = arrFiltersData(i).Name.LocalName
      ' Both sides are lower-cased, so "address" also matches; an Address element without children
      ' falls to the Else branch and is looked up as a header field.
      If elName.ToLower = "Address".ToLower And arrFiltersData(i).HasElements Then
        Dim ListAdrElements As List(Of XElement) = arrFiltersData(i).Elements.Select(Function(e) e).ToList()
        'Adressdaten
        For j As Integer = 0 To ListAdrElements.Count - 1
          ' Each Address child names an address type, e.g. Delivery with children Street and City
          ' gives two lookups under type name Delivery.
          If ListAdrElements(j).HasElements Then
            Dim arrAdrFiltersData As List(Of XElement) = ListAdrElements(j).Elements().Select(Function(e) e).ToList()

            For a As Integer = 0 To arrAdrFiltersData.Count - 1
              Dim AdrelName As String = arrAdrFiltersData(a).Name.LocalName

              Dim drAdrFieldJALVEVIAAdr As DataRow = getImportJalveviaFieldAdr(ListAdrElements(j).Name.LocalName, AdrelName, typ & "_ADR")
              If drAdrFieldJALVEVIAAdr IsNot Nothing Then
                getImportFilterINS.Add(GetSQLField(ConfigID, arrAdrFiltersData(a), drAdrFieldJALVEVIAAdr, True))
              End If
            Next
          End If
        Next
      Else
        'Kopfdaten
        Dim KopfField As DataRow = getJalveviaField(elName, typ)
        If KopfField IsNot Nothing Then
          getImportFilterINS.Add(GetSQLField(ConfigID, arrFiltersData(i), KopfField, True))
        End If
      End If

    Next

  End Function


  Private Shared Function GetSQLField(KopfID As Integer, el As XElement, drData As DataRow, isFilter As Boolean) As String

    Dim VALUE_HEADER As String = ""
    Dim MANSDATORY_STATUS As String = "NULL"

    'Detailvalues
    If el.Element("VALUES") IsNot Nothing Then
      ' Each VALUES child becomes one SELECT and only the first carries the alias, so values A,
      ' empty, B with the default header give SELECT 'A' [KURZ] UNION ALL SELECT NULL UNION ALL
      ' SELECT 'B'.
      Dim elValues As List(Of XElement) = el.Element("VALUES").Elements.Select(Function(e) e).ToList()
      Dim strVALUE_HEADER As String = GetChildElementValue(el, "VALUE_HEADER")

      If strVALUE_HEADER = "" Then
        strVALUE_HEADER = "KURZ"
      End If

      Dim arrValueSQL As New List(Of String)
      For i As Integer = 0 To elValues.Count - 1
        arrValueSQL.Add("SELECT " & If(elValues(i).Value = "", "NULL", "'" & Replace(elValues(i).Value, "'", "''") & "'") & If(arrValueSQL.Count = 0, " [" & Replace(strVALUE_HEADER, "]", "]]") & "]", ""))
      Next

      If arrValueSQL.Count > 0 Then
        VALUE_HEADER = Join(arrValueSQL.ToArray(), vbCrLf & " UNION ALL ")
      End If

    End If

    ' A non-empty MANDATORY_STATUS is used quoted; otherwise MANDATORY "1" maps to '*' and
    ' anything else to NULL.
    If el.Element("MANDATORY_STATUS") Is Nothing OrElse
       GetChildElementValue(el, "MANDATORY_STATUS").ToString() = "" Then
      If GetChildElementValue(el, "MANDATORY") = "1" Then
        MANSDATORY_STATUS = "'*'"
      Else
        MANSDATORY_STATUS = "NULL"
      End If
    Else
      MANSDATORY_STATUS = "'" & GetChildElementValue(el, "MANDATORY_STATUS").Replace("'", "''") & "'"
    End If

    ' The tuple holds 19 values in fixed order, including three constant 1s; the VALUE_HEADER
    ' query is embedded as a quoted string literal and the last value is the filter flag.
    Return " ( " & KopfID & ", " & drData("ID") & ", '" & drData("DATATYPE").ToString().Replace("'", "''") & "'" &
                  ", " & ValueToSQL(el, "DETAIL_ORDER", GetType(Decimal)) &
                  ", " & ValueToSQL(el, "OVERVIEW_DETAIL_ORDER", GetType(Decimal)) &
                  ", " & ValueToSQL(el, "MAP_TOOLTIP_ORDER", GetType(Decimal)) &
                  " ," & ValueToSQL(el, "CAPTION", GetType(String)) &
                  " ," & ValueToSQL(el, "READONLY", GetType(Boolean)) &
                  " ,1" &
                  " ,1" &
                  " ,1" &
                  " ," & MANSDATORY_STATUS &
                  " ," & ValueToSQL(el, "BARCODE", GetType(Boolean)) &
                  " ," & ValueToSQL(el, "USER_VALUE", GetType(Boolean)) &
                  " ," & ValueToSQL(el, "DEFAULT_VALUE", GetType(String)) &
                  " ," & ValueToSQL(el, "VALUE_XML", GetType(String)) &
                  " ," & ValueToSQL(el, "VALUE_DISPLAY", GetType(String)) &
                  " ," & If(VALUE_HEADER = "", "NULL", "'" & Replace(VALUE_HEADER, "'", "''") & "'") &
                  " ," & If(isFilter, "1", "0") &
                  " ) "
  End Function

  Private Shared Function ValueToSQL(elData As XElement, elName As String, valueType As Type) As String

    ValueToSQL = "NULL"
    Dim strValue As String = GetChildElementValue(elData, elName)

    ' Missing or empty elements give 0 for Boolean, so flag columns are never NULL, and NULL for
    ' other types.
    If strValue = "" Then

      If valueType = GetType(Boolean) Then
        ValueToSQL = "0"
      Else
        ValueToSQL = "NULL"
      End If

    Else

      If valueType = GetType(Boolean) Then
        ' CBool accepts True/False or numeric text, with nonzero counting as true; other text
        ' throws.
        ValueToSQL = If(CBool(strValue), "1", "0")
      ElseIf valueType = GetType(Decimal) Then
        ' Commas become dots before an invariant-culture parse, so "1,5" yields 1.5, while
        ' "1.000,5" becomes "1.000.5", fails and yields NULL.
        ValueToSQL = Replace(strValue, ",", ".")
        Dim decValue As Decimal
        If Not Decimal.TryParse(ValueToSQL, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, decValue) Then
          ValueToSQL = "NULL"
        End If
      ElseIf valueType = GetType(String) Then
        ' Single quotes are doubled inside an N-prefixed literal, so it's becomes N'it''s'.
        ValueToSQL = "N'" & Replace(strValue, "'", "''") & "'"
      End If

    End If

  End Function


  Private Shared Function GetChildElementValue(elData As XElement, elName As String) As String

    ' A Nothing element and a missing child both give an empty string, so callers cannot tell
    ' absence from an empty value.
    GetChildElementValue = ""
    If elData Is Nothing Then
      GetChildElementValue = ""
    Else
      If elData.Element(elName) IsNot Nothing Then
        GetChildElementValue = elData.Element(elName).Value
      End If
    End If

  End Function
End Class
