' Reads a header name from the XML dataset dsXML, driven by mapping rows in dtFeld that pair a
' target field (TABLE_MIDETOR, FIELD_MIDETOR) with a source table and column (TABLE_XML,
' FIELD_XML) or a fixed value. GetHabNameMidetor_Zuord walks every row of five detail tables,
' finds the matching LOS row and re-evaluates the NAME mapping for each one. GetHabNameJALVEVIA
' takes a header row index from its caller and uses it for every table read, including
' placeholders in a text template that split_textbaustein breaks into literal and table.column
' pieces. Both functions read dsXML and dtFeld, which must be filled before either is called.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel.TypeConverter


Partial Public Class C_Imp


#Region "Getter"

  ''' <summary>
  ''' Later mapping rows, rows and tables overwrite earlier ones, so the name comes from the last
  ''' match, in the order RUNDHOLZ, SCHICHT, MANTELVERMESSUNG, SUMMEN, GEWICHT. Unlike
  ''' GetHabNameJALVEVIA, the result is not cut to 50 characters.
  ''' </summary>
  Public Function GetHabNameMidetor_Zuord() As String


    Dim habName As String = ""
    For j = 1 To 5
      Dim tableName As String = ""
      Select Case j
        Case 1
          tableName = "RUNDHOLZ"
        Case 2
          tableName = "SCHICHT"
        Case 3
          tableName = "MANTELVERMESSUNG"
        Case 4
          tableName = "SUMMEN"
        Case 5
          tableName = "GEWICHT"
      End Select
      Dim dt = dsXML.Tables(tableName)
      For i = 0 To dt.Rows.Count - 1
        Dim posKopf As Integer = -1
        ' The loop never exits early, so posKopf ends at the last LOS row whose LOS value equals
        ' this row's, and stays -1 when none matches.
        For loopLos = 0 To dsXML.Tables("LOS").Rows.Count - 1
          If dsXML.Tables("LOS").Rows(loopLos)("LOS").ToString = dt.Rows(i)("LOS").ToString Then
            posKopf = loopLos
          End If
        Next
        ' Only the position of the table being walked is set and the others stay -1, so mappings
        ' to the other detail tables are skipped for this row; for j = 2, i = 3 only posSchicht is
        ' 3.
        Dim posRH As Integer = IIf(j = 1, i, -1)   'wenn das bearbeitete element RUNDHOLZ ist
        Dim posSchicht As Integer = IIf(j = 2, i, -1)
        Dim posMantel As Integer = IIf(j = 3, i, -1)
        Dim posSummen As Integer = IIf(j = 4, i, -1)
        Dim posGewicht As Integer = IIf(j = 5, i, -1)
        For z = 0 To dtFeld.Rows.Count - 1
          If dtFeld.Rows(z)("TABLE_MIDETOR") = "HAB_KOPF" AndAlso dtFeld.Rows(z)("FIELD_MIDETOR") = "NAME" Then

            Select Case dtFeld.Rows(z)("TABLE_XML")
              Case "HAB"
                ' HAB is always read from row 0, so the HAB table needs at least one row.
                habName = dsXML.Tables(dtFeld.Rows(z)("TABLE_XML")).Rows(0)(dtFeld.Rows(z)("FIELD_XML")).ToString
              Case "LOS"

                If posKopf <> -1 Then
                  habName = dsXML.Tables(dtFeld.Rows(z)("TABLE_XML")).Rows(posKopf)(dtFeld.Rows(z)("FIELD_XML")).ToString

                End If
              Case "RUNDHOLZ"

                If posRH <> -1 Then
                  habName = dsXML.Tables(dtFeld.Rows(z)("TABLE_XML")).Rows(posRH)(dtFeld.Rows(z)("FIELD_XML")).ToString

                End If
              Case "SCHICHT"

                If posSchicht <> -1 Then
                  habName = dsXML.Tables(dtFeld.Rows(z)("TABLE_XML")).Rows(posSchicht)(dtFeld.Rows(z)("FIELD_XML")).ToString

                End If
              Case "MANTELVERMESSUNG"

                If posMantel <> -1 Then
                  habName = dsXML.Tables(dtFeld.Rows(z)("TABLE_XML")).Rows(posMantel)(dtFeld.Rows(z)("FIELD_XML")).ToString

                End If
              Case "SUMMEN"

                If posSummen <> -1 Then
                  habName = dsXML.Tables(dtFeld.Rows(z)("TABLE_XML")).Rows(posSummen)(dtFeld.Rows(z)("FIELD_XML")).ToString

                End If


              Case "GEWICHT"

                If posGewicht <> -1 Then
                  habName = dsXML.Tables(dtFeld.Rows(z)("TABLE_XML")).Rows(posGewicht)(dtFeld.Rows(z)("FIELD_XML")).ToString

                End If

              Case Else
                ' FIXVALUE with an empty FIELD_XML yields the configured constant; any other table
                ' name is read from its row 0.
                If dtFeld.Rows(z)("TABLE_XML") = "FIXVALUE" AndAlso dtFeld.Rows(z)("FIELD_XML") = "" Then
                  habName = dtFeld.Rows(z)("FIXVALUE").ToString
                Else
                  habName = dsXML.Tables(dtFeld.Rows(z)("TABLE_XML")).Rows(0)(dtFeld.Rows(z)("FIELD_XML")).ToString
                End If


            End Select

          End If
        Next

      Next i
      dt = Nothing

    Next j
    ' Returns "" when no detail table has rows or no mapping targets HAB_KOPF.NAME.
    Return habName
  End Function

  ''' <summary>
  ''' The first mapping row for NAME decides, whatever its TABLE_MIDETOR. VDETAIL or an empty value
  ''' returns "".
  ''' </summary>
  Public Function GetHabNameJALVEVIA(posKopf As Integer) As String


    Dim habName As String = ""

    For i = 0 To dtFeld.Rows.Count - 1
      If dtFeld.Rows(i)("FIELD_MIDETOR") = "NAME" Then
        Dim oResult As String = ""
        If dtFeld.Rows(i)("TABLE_XML") = "VDETAIL" Then
        Else
          If dtFeld.Rows(i)("TABLE_XML") = "FIXVALUE" AndAlso dtFeld.Rows(i)("FIELD_XML") = "" Then
            oResult = dtFeld.Rows(i)("FIXVALUE").ToString
          Else
            If dtFeld.Rows(i)("TABLE_XML") = "TEXTBAUSTEIN" AndAlso dtFeld.Rows(i)("FIELD_XML") = "" Then
              'Textbaustein in Einzelteile zerlegen
              Dim arrText As ArrayList = split_textbaustein(dtFeld.Rows(i)("FIXVALUE").ToString)
              oResult = ""
              For k = 0 To arrText.Count - 1
                ' A one-element array is literal text from the template and is appended as is.
                If UBound(arrText(k)) = 0 Then
                  oResult = oResult & arrText(k)(0)
                Else
                  Dim rowExist As Boolean
                  ' Both the table and the column must exist; otherwise only the table part is
                  ' appended and the trailing text is dropped, so "<<LOS.XY>>-A" without column XY
                  ' gives "LOS".
                  If dsXML.Tables.Contains(arrText(k)(0)) Then
                    rowExist = dsXML.Tables(arrText(k)(0)).columns.contains(arrText(k)(1))
                  Else
                    rowExist = False
                  End If
                  If rowExist Then
                    ' Reads the column from row posKopf, then appends the text that followed ">>"
                    ' in the template.
                    oResult = oResult & dsXML.Tables(arrText(k)(0)).Rows(posKopf)(arrText(k)(1)).ToString & arrText(k)(2)
                  Else
                    oResult = oResult & arrText(k)(0)
                  End If
                End If
              Next
            Else
              oResult = dsXML.Tables(dtFeld.Rows(i)("TABLE_XML")).Rows(posKopf)(dtFeld.Rows(i)("FIELD_XML")).ToString

            End If
          End If
        End If
        If oResult = "" Then Exit For
        ' Mid keeps at most the first 50 characters; shorter results pass unchanged.
        habName = Mid(oResult, 1, 50)
        Exit For
      End If

    Next i
    Return habName
  End Function
  '-----------------------------------------------------------------------------

  '============================================================ [C_Imp.split_textbaustein]
  '
  Private Shared Function split_textbaustein(Value As String) As ArrayList

    'arrText : ArrayList of String-Arrays
    Dim arrText As New ArrayList
    ' Each piece after the first starts inside a placeholder, so "Los <<LOS.NR>>/A" splits into
    ' "Los " and "LOS.NR>>/A".
    Dim SpChars() As String = Split(Value, "<<")
    For i = 0 To UBound(SpChars)
      If InStr(SpChars(i), ">>") = 0 Then
        arrText.Add(New String() {SpChars(i)})
      Else
        Dim SpChars1 As String
        Dim SpChars2 As String
        ' Text before the first ">>" is the placeholder name, and the text after it is the
        ' trailing literal.
        SpChars1 = Mid(SpChars(i), 1, InStr(SpChars(i), ">>") - 1)
        SpChars2 = Mid(SpChars(i), InStr(SpChars(i), ">>") + 2)
        Dim SpChars3() As String = Split(SpChars1, ".")
        ' Exactly one dot is required; "AB" or "A.B.C" keeps the whole segment, including ">>", as
        ' literal text.
        If UBound(SpChars3) = 1 Then
          arrText.Add(New String() {SpChars3(0), SpChars3(1), SpChars2})
        Else
          arrText.Add(New String() {SpChars(i)})
        End If
      End If
    Next
    Return arrText
  End Function




#End Region

End Class
