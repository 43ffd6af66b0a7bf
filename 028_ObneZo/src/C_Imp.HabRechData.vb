' Resolves imported values to database IDs and writes billing rows to HAB_RECH_DATA for one HAB
' record. ID_ADR_WB uses the field mapping rows in dtFeld to find where ID_ADR_WB comes from: a
' table in the imported dataset dsXML, or a fixed value. convID_ADR_WB then turns that value into
' an address ID. Every text-to-ID lookup goes through ConvID, which keeps query results in alTbl
' and arrTbl, keyed by the exact SQL text, so each distinct lookup query hits the database once.
' The Hab_Rech_Data_* procedures share one pattern: find the row for the HAB and the address
' category TYP, then update it, or insert one if none exists.
Imports WfpNGgen
Imports System
Imports System.Collections
Imports System.Data
Imports System.Globalization
Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports CalbeTra
Imports ValvaLia

Partial Public Class C_Imp


    ''' <summary>
    ''' Every assignment is guarded by Wert = 0, so the first mapping row in dtFeld order that
    ''' yields a nonzero ID wins and later candidates are ignored. The result is 0 when ImportTyp
    ''' matches neither branch or nothing resolves.
    ''' </summary>
    Function ID_ADR_WB() As Integer
        Dim Wert As Integer = 0
        Select Case ImportTyp
            Case "IMPORTNG", "IMPORTNGDATEI"
                For i = 0 To dtFeld.Rows.Count - 1
                    If dtFeld.Rows(i)("FIELD_WFP") = "ID_ADR_WB" AndAlso dtFeld.Rows(i)("TABLE_WFP") = "HAB_KOPF_DEF" Then
                        Select Case dtFeld.Rows(i)("TABLE_XML")
                            Case "Los"
                                If dsXML.Tables.Contains("Los") Then
                                    If dsXML.Tables("Los").Columns.Contains(dtFeld.Rows(i)("FIELD_XML")) Then
                                        ' For "Los" (and "Holz" below) every data row is tried in
                                        ' turn, so a value that does not resolve in row 0 falls
                                        ' through to row 1, and so on.
                                        For j = 0 To dsXML.Tables("Los").Rows.Count - 1
                                            If Wert = 0 Then Wert = convID_ADR_WB(dsXML.Tables("Los").Rows(j).Item(dtFeld.Rows(i)("FIELD_XML")).ToString)
                                        Next
                                    End If
                                End If
                            Case "Holz"
                                If dsXML.Tables.Contains("Holz") Then
                                    If dsXML.Tables("Holz").Columns.Contains(dtFeld.Rows(i)("FIELD_XML")) Then
                                        For j = 0 To dsXML.Tables("Holz").Rows.Count - 1
                                            If Wert = 0 Then Wert = convID_ADR_WB(dsXML.Tables("Holz").Rows(j).Item(dtFeld.Rows(i)("FIELD_XML")).ToString)
                                        Next
                                    End If
                                End If
                            Case Else
                                ' A FIXVALUE mapping with an empty FIELD_XML takes its constant
                                ' from the mapping row's own FIXVALUE column, not from dsXML.
                                If dtFeld.Rows(i)("TABLE_XML") = "FIXVALUE" AndAlso dtFeld.Rows(i)("FIELD_XML") = "" Then
                                    If Wert = 0 Then Wert = convID_ADR_WB(dtFeld.Rows(i)("FIXVALUE").ToString)
                                Else
                                    ' For any other table only row 0 is read, and cfg becomes True
                                    ' only if the table, the column and at least one row exist, so
                                    ' Rows(0) is never indexed on a missing table or an empty one.
                                    Dim cfg As Boolean
                                    If dsXML.Tables.Contains(dtFeld.Rows(i)("TABLE_XML")) AndAlso dsXML.Tables(dtFeld.Rows(i)("TABLE_XML")).Columns.Contains(dtFeld.Rows(i)("FIELD_XML")) Then
                                        cfg = dsXML.Tables(dtFeld.Rows(i)("TABLE_XML")).Rows.count > 0
                                    Else
                                        cfg = False
                                    End If
                                    If cfg = True AndAlso Wert = 0 Then Wert = convID_ADR_WB(dsXML.Tables(dtFeld.Rows(i)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(i)("FIELD_XML")).ToString)
                                End If
                        End Select
                    End If
                Next
            Case "IMPORTWFP"
                For i = 0 To dtFeld.Rows.Count - 1
                    If dtFeld.Rows(i)("FIELD_WFP") = "ID_ADR_WB" AndAlso dtFeld.Rows(i)("TABLE_WFP") = "HAB_KOPF_DEF" Then
                        If dtFeld.Rows(i)("TABLE_XML") = "HAB" Then
                            ' The AndAlso chain evaluates the Rows(0) access only after the table,
                            ' column and row-count checks have passed.
                            If Wert = 0 AndAlso dsXML.Tables.Contains("HAB") AndAlso dsXML.Tables("HAB").Columns.Contains(dtFeld.Rows(i)("FIELD_XML")) AndAlso dsXML.Tables("HAB").Rows.Count > 0 Then Wert = convID_ADR_WB(dsXML.Tables(dtFeld.Rows(i)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(i)("FIELD_XML")).ToString)
                        ElseIf dtFeld.Rows(i)("TABLE_XML") = "FIXVALUE" AndAlso dtFeld.Rows(i)("FIELD_XML") = "" Then
                            If Wert = 0 Then Wert = convID_ADR_WB(dtFeld.Rows(i)("FIXVALUE").ToString)
                        Else
                            Dim cfg As Boolean
                            If dsXML.Tables.Contains(dtFeld.Rows(i)("TABLE_XML")) AndAlso dsXML.Tables(dtFeld.Rows(i)("TABLE_XML")).Columns.Contains(dtFeld.Rows(i)("FIELD_XML")) Then
                                cfg = dsXML.Tables(dtFeld.Rows(i)("TABLE_XML")).Rows.count > 0
                            Else
                                cfg = False
                            End If
                            If cfg = True AndAlso Wert = 0 Then Wert = convID_ADR_WB(dsXML.Tables(dtFeld.Rows(i)("TABLE_XML")).Rows(0).Item(dtFeld.Rows(i)("FIELD_XML")).ToString)
                        End If
                    End If
                Next
        End Select
        Return Wert
    End Function
    ''' <summary>
    ''' An empty input returns 0 without a query. Otherwise ConvID matches the text against NUMMER
    ''' or KURZBEZEICHNUNG of the addresses visible through the ADR_WALDB_HELP selection and its ACL
    ''' filter. Value is ByRef and is overwritten with the resolved ID text, or with an empty
    ''' string.
    ''' </summary>
    Private Function convID_ADR_WB(ByRef Value As String) As Integer
        Dim Wert As Integer = 0
        If Value <> "" Then
            Dim FROM_Str = ""
            Dim WHERE_str = ""
            C_Selection.MainFromWhere("ADR_WALDB_HELP", FROM_Str, WHERE_str, C_SharedData.ID_ACL)
            Value = ConvID(Value, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & FROM_Str &
                            IIf(WHERE_str = "", "", " WHERE " & WHERE_str))

            ' ConvID returns the ID column as text, so an unmatched value stays 0 instead of
            ' reaching CInt.
            If Value <> "" Then Wert = CInt(Value)
        End If
        Return Wert
    End Function
    ''' <summary>
    ''' A comma is turned into a dot before the invariant-culture parse, so "12,50" becomes "12.50"
    ''' and parses as 12.5. "1.234,56" becomes "1.234.56", fails to parse, and the procedure exits
    ''' without writing anything. The normalized string, not the parsed Double, is what goes into
    ''' the SQL.
    ''' </summary>
    Private Sub Hab_Rech_Data_Preis(TYP As String, ByRef Value As String, ID_HAB As Integer)
        If Value <> "" Then
            Value = Value.Replace(",", ".")
            Dim preis As Double
            If Not Double.TryParse(Value, NumberStyles.Float, CultureInfo.InvariantCulture, preis) Then Exit Sub
            Dim sql As String = ""
            ' Looks for an existing row for this HAB whose address category has the given TYP;
            ' only the first row found is updated later.
            Dim dt As DataTable = C_Data.Table("SELECT ID FROM HAB_RECH_DATA WHERE ID_HAB = " & CStr(ID_HAB) & " AND ID_T_KAT_ADRESS IN (Select ID From T_KAT_ADRESS Where TYP = '" & TYP & "')")
            If dt.Rows.Count = 0 Then
                ' INSERT ... SELECT adds one row per T_KAT_ADRESS entry with that TYP, so an
                ' unknown TYP inserts nothing. The current user is stored as both creator and last
                ' editor.
                sql = "INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG,DATUM_ANDERUNG,PREIS_EINH" &
                      ") SELECT " & CStr(ID_HAB) & ",T_KAT_ADRESS.ID," & CStr(C_SharedData.ID_User) & "," & CStr(C_SharedData.ID_User) &
                            ",GETDATE()," & Value & " From T_KAT_ADRESS Where T_KAT_ADRESS.TYP = '" & TYP & "'"
            Else
                ' The update changes only the price and the change metadata of that first row.
                sql = " UPDATE HAB_RECH_DATA SET ID_USERS_ANDERUNG = " & CStr(C_SharedData.ID_User) & ",DATUM_ANDERUNG = GETDATE(),PREIS_EINH = " & Value & " Where ID = " & dt.Rows(0)("ID")
            End If
            C_Data.ExecuteSQL(sql)
            dt = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Each alPreis entry is indexed by position: 0 the price text, 1 Holzart, 2 Holzsorte, 3 GKL,
    ''' 4 STKL. Only the first entry whose four IDs all match is written, and no match leaves the
    ''' database unchanged.
    ''' </summary>
    Sub UpdatePreis(ByRef alPreis As ArrayList, Typ As String, ID_HAB As Integer, ID_T_HOLZART As Integer, ID_T_HOLZSORTE As Integer, ID_T_GKL As Integer, ID_T_STKL As Integer)
        For i = 0 To alPreis.Count - 1
            If alPreis(i)(1) = ID_T_HOLZART AndAlso alPreis(i)(2) = ID_T_HOLZSORTE AndAlso alPreis(i)(3) = ID_T_GKL AndAlso alPreis(i)(4) = ID_T_STKL Then
                Hab_Rech_Data_Preis(Typ, alPreis(i)(0), ID_HAB)
                Exit For
            End If
        Next
    End Sub
    Private Sub Hab_Rech_Data_ADR(TYP As String, ByRef Value As String, ID_HAB As Integer)
        Dim FROM_Str = ""
        Dim WHERE_str = ""
        ' The selection name is built from TYP, so TYP "XY" reads addresses through "ADR_XY_HELP"
        ' with the user's ACL applied.
        C_Selection.MainFromWhere("ADR_" & TYP & "_HELP", FROM_Str, WHERE_str, C_SharedData.ID_ACL)
        Value = ConvID(Value, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & FROM_Str &
                       IIf(WHERE_str = "", "", " WHERE " & WHERE_str))
        ' Value now holds the resolved ADR.ID text, and an unresolved input leaves it empty, so
        ' nothing is written.
        If Value <> "" Then
            Dim sql As String = ""
            Dim dt As DataTable = C_Data.Table("SELECT ID FROM HAB_RECH_DATA WHERE ID_HAB = " & ID_HAB & " AND ID_T_KAT_ADRESS IN (Select ID From T_KAT_ADRESS Where TYP = '" & TYP & "')")
            If dt.Rows.Count = 0 Then
                ' A new row stores the address with ID_VERTRAG_KOPF explicitly NULL. The update
                ' below changes only ID_ADR and the metadata, leaving an existing ID_VERTRAG_KOPF
                ' as it is.
                sql = "INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG,DATUM_ANDERUNG,ID_ADR,ID_VERTRAG_KOPF" &
                      ") SELECT " & ID_HAB & ",T_KAT_ADRESS.ID," & C_SharedData.ID_User & "," & C_SharedData.ID_User &
                            ",GETDATE()," & Value & ",NULL From T_KAT_ADRESS Where T_KAT_ADRESS.TYP = '" & TYP & "'"
            Else
                sql = " UPDATE HAB_RECH_DATA SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE(),ID_ADR = " & Value & " Where ID = " & dt.Rows(0)("ID")
            End If
            C_Data.ExecuteSQL(sql)
            dt = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Candidate contracts are those released (DATUM_FREIGABE set), not yet closed
    ''' (DATUM_ABGESCHLOSSEN empty), of category TYP, and allowed by the appended ACL clause. The
    ''' query has two columns, so the input is matched against NUMMER only.
    ''' </summary>
    Private Sub Hab_Rech_Data_Vertrag(TYP As String, ByRef Value As String, ID_HAB As Integer)
        Dim sql = "SELECT VERTRAG_KOPF.ID, VERTRAG_KOPF.NUMMER FROM VERTRAG_KOPF " &
                  " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" &
                  " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL AND T_KAT_ADRESS.TYP = '" & TYP & "'" & C_Selection.ACL("VERTRAG_KOPF", C_SharedData.ID_ACL)
        Value = ConvID(Value, sql)
        If Value <> "" Then
            Dim dt As DataTable = C_Data.Table("SELECT ID FROM HAB_RECH_DATA WHERE ID_HAB = " & CStr(ID_HAB) & " AND ID_T_KAT_ADRESS IN (Select ID From T_KAT_ADRESS Where TYP = '" & TYP & "')")
            If dt.Rows.Count = 0 Then
                ' The address is not supplied by the caller; it is taken from the contract's
                ' ID_ADR_KU through the join on the resolved contract ID.
                sql = "INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG,DATUM_ANDERUNG,ID_ADR,ID_VERTRAG_KOPF" &
                      ") SELECT " & CStr(ID_HAB) & ",T_KAT_ADRESS.ID," & CStr(C_SharedData.ID_User) & "," & CStr(C_SharedData.ID_User) &
                            ",GETDATE(),VERTRAG_KOPF.ID_ADR_KU,VERTRAG_KOPF.ID" &
                            " From T_KAT_ADRESS INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = " & Value &
                            " Where T_KAT_ADRESS.TYP = '" & TYP & "'"
            Else
                ' UPDATE ... FROM with a join (SQL Server syntax, as is GETDATE) sets both the
                ' address and the contract from the VERTRAG_KOPF row.
                sql = " UPDATE HAB_RECH_DATA SET ID_USERS_ANDERUNG = " & CStr(C_SharedData.ID_User) & ",DATUM_ANDERUNG = GETDATE(),ID_ADR = VERTRAG_KOPF.ID_ADR_KU,ID_VERTRAG_KOPF = VERTRAG_KOPF.ID" &
                      " FROM HAB_RECH_DATA INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = " & Value & " Where HAB_RECH_DATA.ID = " & dt.Rows(0)("ID")
            End If
            C_Data.ExecuteSQL(sql)
            dt = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Accepts day.month.year, the same order separated by slashes, or compact text with the year
    ''' in characters 1–4, the month in 5–6 and the day in 7–8, and rebuilds it as dd.MM.yyyy before
    ''' conversion to SQL form.
    ''' </summary>
    Private Shared Function convDate(Value As String) As String
        Dim Wert As String
        Dim aDatum() As String
        If InStr(Value, ".") Then
            aDatum = Split(Value, ".")
            ' Resizing to three elements lets aDatum(2) be read even when fewer parts were split
            ' off; a missing part concatenates as empty text, and any parts beyond three are
            ' dropped.
            ReDim Preserve aDatum(2)
        ElseIf InStr(Value, "/") Then
            aDatum = Split(Value, "/")
            ReDim Preserve aDatum(2)
        Else
            ReDim aDatum(2)
            aDatum(0) = Mid(Value, 7, 2)
            aDatum(1) = Mid(Value, 5, 2)
            aDatum(2) = Mid(Value, 1, 4)
        End If
        Wert = C_FORMAT.TransDate_toSQL(C_FORMAT.to_string(aDatum(0) & "." & aDatum(1) & "." & aDatum(2), "dd.MM.yyyy"))
        ' A "NULL" result is returned as an empty string, so callers can test for "".
        If Wert = "NULL" Then Wert = ""
        Return Wert
    End Function
    ''' <summary>
    ''' alTbl entries are {SQL text, Beginn, Ende}, each pointing at a column slice of arrTbl, whose
    ''' rows hold 0 the ID, 1 the number and 2 an optional second label. A query is cached as soon
    ''' as it first runs.
    ''' </summary>
    Private Function ConvID(Value As String, strSQL As String) As String
        'Speicher überprüfen
        Dim Beginn As Integer = 0
        Dim Ende As Integer = 0

        For i = 0 To alTbl.Count - 1
            If alTbl(i)(0) = strSQL Then
                Beginn = alTbl(i)(1)
                Ende = alTbl(i)(2)
                Exit For
            End If
        Next

        If Beginn = 0 And Ende = 0 Then
            ' New results are appended after the current upper bound, so arrTbl must already be a
            ' two-dimensional array. For example, upper bound 9 plus 4 result rows gives Beginn 10
            ' and Ende 13.
            Beginn = UBound(arrTbl, 2) + 1
            Dim dt As DataTable = C_Data.Table(strSQL)
            If dt.Rows.Count = 0 Then
                ' An empty result is still cached as Ende = Beginn - 1, so the match loop runs
                ' zero times and the query is not repeated.
                Ende = Beginn - 1
            Else
                Ende = Beginn + dt.Rows.Count - 1
                ' ReDim Preserve can only grow the last dimension, which is why records run along
                ' dimension 2.
                ReDim Preserve arrTbl(2, Ende)
                For i = 0 To dt.Rows.Count - 1
                    arrTbl(0, Beginn + i) = dt.Rows(i)(0).ToString
                    arrTbl(1, Beginn + i) = dt.Rows(i)(1).ToString
                    If dt.Columns.Count > 2 Then
                        arrTbl(2, Beginn + i) = dt.Rows(i)(2).ToString()
                    Else
                        ' Queries with only two columns get an empty label, and the match below
                        ' then ignores column 2 for them.
                        arrTbl(2, Beginn + i) = ""
                    End If
                Next
            End If
            dt = Nothing

            alTbl.Add(New Object() {strSQL, Beginn, Ende})
        End If
        ConvID = ""
        ' The loop does not stop at a match, so when several rows match the last one's ID is
        ' returned.
        For n = Beginn To Ende
            If arrTbl(1, n) = Value OrElse (arrTbl(2, n) <> "" AndAlso arrTbl(2, n) = Value) Then
                ConvID = arrTbl(0, n)
            End If
        Next
    End Function
    Private Shared Sub aaa()

    End Sub
End Class
