' Turns a field-mapping table (dtFeld) and loaded XML data (dsXML) into SQL UPDATE statements for
' up to six tables. For each mapping row, a value is resolved from one of four sources: a detail
' row, a fixed value, a text template, or a header row. SavedtFeld then decides whether the value
' is kept, and kept values are handed to UpdSQL. The entries collected in alSQL are grouped by
' target table into SET lists, and one UPDATE per non-empty group is appended to the caller's
' alRet. alSQL is class state that is reset on each call, so the collection loop only sees this
' call's entries.
Partial Public Class C_Imp

    Public Sub SavedtFeld_JALVEVIA(ByVal ID_HAB_KOPF As Integer, ByVal ID_HAB_LOS_KOPF As Integer, ByVal ID_POLTER As Integer, ByVal ID_HAB As Integer, ByVal posKopf As Integer, ByVal posHolz As Integer, ByRef alRet As ArrayList)
        alSQL = New ArrayList

        Dim SFLD1, SFLD2, SFLD3, SFLD4, SFLD5, SFLD6 As String
        Dim i As Integer
        Dim strTemp As String

        For i = 0 To dtFeld.Rows.Count - 1

            strTemp = ""

            If dtFeld.Rows(i).Item("TABLE_XML") = "VDETAIL" Then
                ' A posHolz of -1 means there is no detail row, so the value stays an empty string
                ' but still goes through SavedtFeld.
                If posHolz = -1 Then
                Else
                    strTemp = dsXML.Tables(dtFeld.Rows(i).Item("TABLE_XML")).Rows(posHolz).Item(dtFeld.Rows(i).Item("FIELD_XML")).ToString
                End If
            ElseIf dtFeld.Rows(i).Item("TABLE_XML") = "FIXVALUE" AndAlso dtFeld.Rows(i).Item("FIELD_XML") = "" Then
                strTemp = dtFeld.Rows(i).Item("FIXVALUE").ToString
            ElseIf dtFeld.Rows(i).Item("TABLE_XML") = "TEXTBAUSTEIN" AndAlso dtFeld.Rows(i).Item("FIELD_XML") = "" Then

                Dim strSplit As ArrayList

                ' Each element of the split result is an array: a one-element array is literal
                ' text, and a longer one holds table, column and trailing text.
                strSplit = split_textbaustein(dtFeld.Rows(i).Item("FIXVALUE").ToString)

                strTemp = ""
                For x As Integer = 0 To strSplit.Count - 1

                    If UBound(strSplit(x)) = 0 Then
                        strTemp = strTemp & strSplit(x)(0)
                    Else

                        If dsXML.Tables.Contains(strSplit(x)(0)) = True _
                        AndAlso dsXML.Tables(strSplit(x)(0)).columns.contains(strSplit(x)(1)) Then

                            ' The value comes from header row posKopf and is followed by element
                            ' 2. For example, column value "17" with trailing text "-" appends
                            ' "17-".
                            strTemp = strTemp & dsXML.Tables(strSplit(x)(0)).Rows(posKopf).Item(strSplit(x)(1)).ToString & strSplit(x)(2)
                        Else
                            ' When the table or column is absent, element 0 itself is appended as
                            ' text and the trailing text is dropped.
                            strTemp = strTemp & strSplit(x)(0)
                        End If
                    End If
                Next


            Else
                strTemp = dsXML.Tables(dtFeld.Rows(i).Item("TABLE_XML")).Rows(posKopf).Item(dtFeld.Rows(i).Item("FIELD_XML")).ToString
            End If

            ' Only mapping rows that SavedtFeld accepts reach UpdSQL, so a rejected field produces
            ' no SET entry.
            If SavedtFeld(0, 0, ID_HAB_KOPF, ID_HAB_LOS_KOPF, ID_POLTER, ID_HAB, strTemp, dtFeld.Rows(i).Item("FIELD_WFP"), dtFeld.Rows(i).Item("TABLE_WFP")) Then
                UpdSQL(dtFeld.Rows(i).Item("TABLE_WFP"), dtFeld.Rows(i).Item("FIELD_WFP"), strTemp)
            End If
        Next

        SFLD1 = ""
        SFLD2 = ""
        SFLD3 = ""
        SFLD4 = ""
        SFLD5 = ""
        SFLD6 = ""

        For i2 As Integer = 0 To alSQL.Count - 1
            ' Each entry is read as table, field and value, and entries for any other table name
            ' are ignored.
            Select Case alSQL(i2)(0)
                Case "HAB_KOPF"
                    ' This builds a list such as "A  = 1,B  = 2". Values are inserted exactly as
                    ' stored, with no quoting added here.
                    SFLD1 = SFLD1 & IIf(SFLD1 = "", "", ",") & alSQL(i2)(1) & "  = " & alSQL(i2)(2)
                Case "HAB_KOPF_DEF"
                    SFLD2 = SFLD2 & IIf(SFLD2 = "", "", ",") & alSQL(i2)(1) & "  = " & alSQL(i2)(2)
                Case "HAB_LOS_KOPF"
                    SFLD3 = SFLD3 & IIf(SFLD3 = "", "", ",") & alSQL(i2)(1) & "  = " & alSQL(i2)(2)
                Case "HAB_ZUSATZ"
                    SFLD4 = SFLD4 & IIf(SFLD4 = "", "", ",") & alSQL(i2)(1) & "  = " & alSQL(i2)(2)
                Case "POLTER"
                    SFLD5 = SFLD5 & IIf(SFLD5 = "", "", ",") & alSQL(i2)(1) & "  = " & alSQL(i2)(2)
                Case "HAB"
                    SFLD6 = SFLD6 & IIf(SFLD6 = "", "", ",") & alSQL(i2)(1) & "  = " & alSQL(i2)(2)
            End Select
        Next

        ' An identical statement already in alRet is not added again, so repeated calls with the
        ' same data add it once.
        If SFLD1 <> "" AndAlso Not alRet.Contains("UPDATE HAB_KOPF SET " & SFLD1 & " WHERE ID = " & ID_HAB_KOPF) Then
            alRet.Add("UPDATE HAB_KOPF SET " & SFLD1 & " WHERE ID = " & ID_HAB_KOPF)
        End If

        If SFLD2 <> "" AndAlso Not alRet.Contains("UPDATE HAB_KOPF_DEF SET " & SFLD2 & " WHERE ID_HAB_KOPF = " & ID_HAB_KOPF) Then
            alRet.Add("UPDATE HAB_KOPF_DEF SET " & SFLD2 & " WHERE ID_HAB_KOPF = " & ID_HAB_KOPF)
        End If

        If SFLD3 <> "" AndAlso Not alRet.Contains("UPDATE HAB_LOS_KOPF SET " & SFLD3 & " WHERE ID = " & ID_HAB_LOS_KOPF) Then
            alRet.Add("UPDATE HAB_LOS_KOPF SET " & SFLD3 & " WHERE ID = " & ID_HAB_LOS_KOPF)
        End If

        ' Unlike the other tables, HAB_ZUSATZ has no duplicate check, so an identical statement
        ' can be added more than once.
        If SFLD4 <> "" Then
            alRet.Add("UPDATE HAB_ZUSATZ SET " & SFLD4 & " WHERE ID_HAB = " & ID_HAB)
        End If

        If SFLD5 <> "" AndAlso Not alRet.Contains("UPDATE POLTER SET " & SFLD5 & " WHERE ID = " & ID_POLTER) Then
            alRet.Add("UPDATE POLTER SET " & SFLD5 & " WHERE ID = " & ID_POLTER)
        End If

        If SFLD6 <> "" AndAlso Not alRet.Contains("UPDATE HAB SET " & SFLD6 & " WHERE ID = " & ID_HAB) Then
            alRet.Add("UPDATE HAB SET " & SFLD6 & " WHERE ID = " & ID_HAB)
        End If
    End Sub

End Class
