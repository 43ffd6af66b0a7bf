' Two shared routines of C_Angebot turn a goods query into a flat list of detail, subtotal and
' total rows, and write such a list into the ANGEBOT_HOLZ records of one offer header. GenWarenDt
' builds a SELECT from the requested column IDs and orders it by the grouping columns. It walks
' the result once, keeping running sums per group level in a side table and emitting subtotal rows
' whenever a grouping key changes. SaveCol takes the rows produced by GenHolzDt and first brings
' the header's number of ANGEBOT_HOLZ records to the row count. It then pairs rows with record IDs
' in ascending order and rewrites all values and ANGEBOT_HOLZ_HAB links in one SQL batch.
Imports ObneZo.JaldeRio
Imports System.Collections.Concurrent
Imports Newtonsoft.Json
Imports System.Net.Http
Imports Azure
Imports DevExpress.XtraPrinting

Partial Public Class C_Angebot
    ''' <summary>
    ''' Existing ANGEBOT_HOLZ records are reused rather than all deleted and re-inserted: row i of
    ''' the generated table is written into the record with the i-th smallest ID.
    ''' </summary>
    Private Shared Sub SaveCol(ByVal ID_ANGEBOT_KOPF As Integer, ByVal alID As ArrayList, ByVal bolGrouping As Boolean, ByVal NumberOfGroups As Integer)
        ' Index 0 stays unused; indexes 1 to 12 hold the ready-made SQL literal for COL1 to COL12.
        Dim strID_ANGEBOT_HOLZ(12) As String
        Dim alFormat As New ArrayList
        Dim dtNew As DataTable = GenHolzDt(ID_ANGEBOT_KOPF, alID, bolGrouping, NumberOfGroups, alFormat)

        ' All HAB links of the header are detached before any record is deleted; links not matched
        ' again by the final UPDATE keep NULL.
        DorlaVex.C_Data.ExecuteSQL("UPDATE ANGEBOT_HOLZ_HAB SET ID_ANGEBOT_HOLZ = NULL WHERE ID_ANGEBOT_KOPF = " & ID_ANGEBOT_KOPF)

        Dim alSQL As New ArrayList

        Dim NumberRecordsDelete As Integer = DorlaVex.C_Data.Table("SELECT COUNT(ID) FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF = " & ID_ANGEBOT_KOPF).Rows(0).Item(0)

        If NumberRecordsDelete <> dtNew.Rows.Count Then
            If NumberRecordsDelete < dtNew.Rows.Count Then
                alSQL = New ArrayList
                ' A single VALUES list takes at most 1000 rows in SQL Server, so missing records
                ' are inserted in chunks; e.g. 200 existing and 2500 needed gives two chunks of
                ' 1000 and a final one of 300.
                Do While dtNew.Rows.Count - NumberRecordsDelete > 1000
                    If alSQL.Count = 0 Then
                        ' StrDup yields 1000 "(" characters, each replaced by ",(header ID)", and
                        ' Mid from position 2 drops the leading comma; only ID_ANGEBOT_KOPF is set
                        ' here, the values come from the UPDATE at the end.
                        alSQL.Add("INSERT INTO ANGEBOT_HOLZ (ID_ANGEBOT_KOPF) VALUES " & Mid(StrDup(1000, "(").Replace("(", ",(" & ID_ANGEBOT_KOPF & ")"), 2))
                    Else
                        ' Every full chunk is the same statement, so later ones copy the first.
                        alSQL.Add(alSQL.Item(alSQL.Count - 1))
                    End If
                    NumberRecordsDelete = NumberRecordsDelete + 1000
                Loop

                alSQL.Add("INSERT INTO ANGEBOT_HOLZ (ID_ANGEBOT_KOPF) VALUES " & Mid(StrDup(dtNew.Rows.Count - NumberRecordsDelete, "(").Replace("(", ",(" & ID_ANGEBOT_KOPF & ")"), 2))
                DorlaVex.C_Data.ExecuteSQL(Join(alSQL.ToArray, vbCrLf))
            ElseIf dtNew.Rows.Count = 0 Then
                DorlaVex.C_Data.ExecuteSQL("DELETE FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF =" & ID_ANGEBOT_KOPF)
            Else
                ' Surplus records are trimmed by keeping the highest IDs: with IDs 1 to 10 and 4
                ' rows needed, the query returns 10, 9, 8, 7 and everything below 7 is deleted.
                Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT TOP " & dtNew.Rows.Count & " ID FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF=" & ID_ANGEBOT_KOPF & " ORDER BY ID DESC")
                If dt.Rows.Count > 0 Then
                    DorlaVex.C_Data.ExecuteSQL("DELETE FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF=" & ID_ANGEBOT_KOPF & " AND ID < " & dt.Rows.Item(dt.Rows.Count - 1).Item("ID"))
                End If
                dt = Nothing
            End If
        End If

        ' After resizing, this list has one ID per row of dtNew, and row i is matched to the i-th
        ' ID by position.
        Dim dtID As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF = " & ID_ANGEBOT_KOPF & " ORDER BY ID")

        ' Table variables live only for one batch, so every statement from here on is joined and
        ' sent together in a single ExecuteSQL call.
        alSQL = New ArrayList From {"Declare @AngebotHolz TABLE (ID int,COL1 nvarchar(300),COL2 nvarchar(150),COL3 nvarchar(150),COL4 nvarchar(150),COL5 nvarchar(150),COL6 nvarchar(150),COL7 nvarchar(150),COL8 nvarchar(150),COL9 nvarchar(150),COL10 nvarchar(150),COL11 nvarchar(150),COL12 nvarchar(150),ID_T_ME int NULL,PREIS_EINH numeric(10,2),MENGE numeric(10,3),PREIS numeric(10,2),ID_T_MWST int,SUBTOTAL bit,ID_ANGEBOT_HOLZ_ABSCHLAG int)"}

        Dim alHolz As New ArrayList

        alSQL.Add("Declare @Tbl TABLE (ID_ANGEBOT_HOLZ INT,ID_HAB INT,ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF INT)")
        Dim alHab As New ArrayList

        For i As Integer = 0 To dtNew.Rows.Count - 1
            Dim Row As DataRow = dtNew.Rows(i)

            ' A fresh array per row keeps values of the previous row from leaking into columns
            ' that are missing.
            strID_ANGEBOT_HOLZ = New String(12) {}

            For j As Integer = 1 To 12
                If dtNew.Columns.Contains("COL" & j) AndAlso Not IsDBNull(Row.Item("COL" & j)) Then
                    ' alFormat is indexed from 0, so entry j - 1 belongs to COLj; an empty entry
                    ' means the raw value is used.
                    If alFormat(j - 1) = "" Then
                        strID_ANGEBOT_HOLZ(j) = Row.Item("COL" & j)
                    Else
                        strID_ANGEBOT_HOLZ(j) = CalbeTra.c_format.to_string(Row.Item("COL" & j), alFormat(j - 1))
                    End If
                    If j = 1 Then
                        ' Text is cut to the width declared in @AngebotHolz (300 for COL1, 150
                        ' otherwise) before single quotes are doubled for the SQL literal.
                        strID_ANGEBOT_HOLZ(j) = "'" & Left(strID_ANGEBOT_HOLZ(j), 300).Replace("'", "''") & "'"
                    Else
                        strID_ANGEBOT_HOLZ(j) = "'" & Left(strID_ANGEBOT_HOLZ(j), 150).Replace("'", "''") & "'"
                    End If
                Else
                    strID_ANGEBOT_HOLZ(j) = "NULL"
                End If
            Next

            ' Decimal values go through ToString with commas turned into dots, so cultures with a
            ' decimal comma still give valid SQL numbers; SUBTOTAL is 1 for any LEVELOFGROUP other
            ' than 0, including the total row.
            alHolz.Add("(" & dtID.Rows(i).Item(0) & "," & strID_ANGEBOT_HOLZ(1) & "," & strID_ANGEBOT_HOLZ(2) & "," & strID_ANGEBOT_HOLZ(3) & "," & strID_ANGEBOT_HOLZ(4) & "," & strID_ANGEBOT_HOLZ(5) & "," & strID_ANGEBOT_HOLZ(6) & "," & strID_ANGEBOT_HOLZ(7) & "," & strID_ANGEBOT_HOLZ(8) & "," & strID_ANGEBOT_HOLZ(9) & "," & strID_ANGEBOT_HOLZ(10) & "," & strID_ANGEBOT_HOLZ(11) & "," & strID_ANGEBOT_HOLZ(12) & "," & IIf(IsDBNull(Row.Item("ID_T_ME")), "NULL", Row.Item("ID_T_ME")) & "," & IIf(IsDBNull(Row.Item("PREIS_EINH")), "NULL", Row.Item("PREIS_EINH").ToString.Replace(",", ".")) & "," & IIf(IsDBNull(Row.Item("MENGE")), "NULL", Row.Item("MENGE").ToString.Replace(",", ".")) & "," & IIf(IsDBNull(Row.Item("PREIS")), "NULL", Row.Item("PREIS").ToString.Replace(",", ".")) & "," & IIf(IsDBNull(Row.Item("ID_T_MWST")), "NULL", Row.Item("ID_T_MWST")) & "," & IIf(Row.Item("LEVELOFGROUP") = 0, 0, 1) & "," & IIf(IsDBNull(Row.Item("ID_ANGEBOT_HOLZ_ABSCHLAG")), "NULL", Row.Item("ID_ANGEBOT_HOLZ_ABSCHLAG").ToString) & ")")

            ' Rows are flushed in INSERTs of 1000 for the same VALUES limit as above.
            If alHolz.Count = 1000 Then
                alSQL.Add("INSERT INTO @AngebotHolz (ID,COL1,COL2,COL3,COL4,COL5,COL6,COL7,COL8,COL9,COL10,COL11,COL12,ID_T_ME,PREIS_EINH,MENGE,PREIS,ID_T_MWST,SUBTOTAL,ID_ANGEBOT_HOLZ_ABSCHLAG) VALUES " & Join(alHolz.ToArray, ","))
                alHolz = New ArrayList
            End If

            ' Only detail rows carry HAB links; WRITEID is a comma-separated list of HAB IDs, and
            ' each one becomes its own tuple pointing at this row's record.
            If Row.Item("LEVELOFGROUP") = 0 Then
                If Row.Item("WRITEID").ToString <> "" Then
                    Dim alWRITEID() As String = Split(Row.Item("WRITEID").ToString, ",")
                    For j As Integer = 0 To UBound(alWRITEID)

                        alHab.Add("(" & dtID.Rows(i).Item(0) & "," & alWRITEID(j) & "," & IIf(Row.Item("ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF").ToString = "", "NULL", Row.Item("ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF").ToString) & ")")
                        If alHab.Count = 1000 Then
                            alSQL.Add("INSERT INTO @Tbl (ID_ANGEBOT_HOLZ,ID_HAB,ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF) VALUES " & Join(alHab.ToArray, ","))
                            alHab = New ArrayList
                        End If
                    Next
                End If
            End If

        Next

        If alHolz.Count > 0 Then
            alSQL.Add("INSERT INTO @AngebotHolz (ID,COL1,COL2,COL3,COL4,COL5,COL6,COL7,COL8,COL9,COL10,COL11,COL12,ID_T_ME,PREIS_EINH,MENGE,PREIS,ID_T_MWST,SUBTOTAL,ID_ANGEBOT_HOLZ_ABSCHLAG) VALUES " & Join(alHolz.ToArray, ","))
            alHolz = New ArrayList
        End If

        If alHab.Count > 0 Then
            alSQL.Add("INSERT INTO @Tbl (ID_ANGEBOT_HOLZ,ID_HAB,ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF) VALUES " & Join(alHab.ToArray, ","))
            alHab = New ArrayList
        End If

        ' The first two entries are the DECLAREs, so more than two means at least one INSERT was
        ' added; with an empty dtNew nothing runs and the links stay cleared.
        If alSQL.Count > 2 Then
            alSQL.Add("UPDATE ANGEBOT_HOLZ SET COL1 = A.COL1,COL2 = A.COL2,COL3 = A.COL3,COL4 = A.COL4,COL5 = A.COL5,COL6 = A.COL6,COL7 = A.COL7,COL8 = A.COL8,COL9 = A.COL9,COL10 = A.COL10,COL11 = A.COL11,COL12 = A.COL12,ID_T_ME = A.ID_T_ME,PREIS_EINH = A.PREIS_EINH,MENGE = A.MENGE,PREIS = A.PREIS,ID_T_MWST = A.ID_T_MWST,SUBTOTAL = A.SUBTOTAL,ID_ANGEBOT_HOLZ_ABSCHLAG = A.ID_ANGEBOT_HOLZ_ABSCHLAG FROM @AngebotHolz A INNER JOIN ANGEBOT_HOLZ ON ANGEBOT_HOLZ.ID = A.ID")
            ' The LEFT JOIN updates every HAB row of the header, and rows whose ID_HAB is not in
            ' @Tbl get NULL for both columns.
            alSQL.Add("UPDATE ANGEBOT_HOLZ_HAB SET ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ = A.ID_ANGEBOT_HOLZ,ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF=A.ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF FROM ANGEBOT_HOLZ_HAB LEFT JOIN @Tbl A ON A.ID_HAB = ANGEBOT_HOLZ_HAB.ID_HAB WHERE ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = " & ID_ANGEBOT_KOPF)
            DorlaVex.C_Data.ExecuteSQL(Join(alSQL.ToArray, vbCrLf))
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when the node type is unknown or no column resolves; otherwise a table of
    ''' Col0..ColN plus a level column.
    ''' </summary>
    Public Shared Function GenWarenDt(ByVal NodeTag As String, ByVal strFrom As String, ByVal strWhere As String, ByVal alID As ArrayList, ByVal bolGrouping As Boolean, ByVal NumberOfGroups As Integer) As DataTable
        Dim dtExit As DataTable = Nothing

        If MidetorNGgen.C_Gen.TypGen(NodeTag) = "" Then Return dtExit

        Dim strColumn As String = ""
        Dim strOrderColumn As String = " ANGEBOT_WAREN.ORDNUNG "

        ' Rows are ordered by the ORDNUNG column of the matching goods table first, then by the
        ' grouping columns.
        If MidetorNGgen.C_Gen.TypGen(NodeTag) = "VERTRAG" Then strOrderColumn = " VERTRAG_WAREN.ORDNUNG "

        Dim alSum As New ArrayList
        Dim alFormat As New ArrayList

        For i As Integer = 0 To alID.Count - 1
            Dim strFormat As String = ""
            ' strFormat, as left by GetColumn, is stored in alFormat at the same index as the
            ' column.
            Dim strColAlias As String = MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(NodeTag), alID(i), False, False, strFormat)
            strColumn = MidetorNGgen.C_Gen.InsertToStr(strColumn, strColAlias)
            strFrom = MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(NodeTag), alID(i), strFrom)

            ' A non-empty result for the second GetColumn call marks a grouping column; its
            ' 1-based position joins the ORDER BY, e.g. flags on columns 1 and 3 give "
            ' ANGEBOT_WAREN.ORDNUNG ,1,3".
            alSum.Add(MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(NodeTag), alID(i), True, True, "") <> "")
            alFormat.Add(strFormat)

            If alSum(alSum.Count - 1) Then strOrderColumn = strOrderColumn & IIf(strOrderColumn = "", "", ",") & i + 1
        Next
        If strColumn = "" Then Return dtExit

        ' The level column lands at index alSum.Count: 0 for detail rows, n for a subtotal of
        ' level n, -1 for the grand total.
        strColumn = strColumn & ",CAST(0 as int) AS LEVELOFGROUP"

        Dim SQL As String = "SELECT " & strColumn & " FROM " & strFrom & IIf(strWhere = "", "", " WHERE " & strWhere) & IIf(strOrderColumn = "", "", " ORDER BY " & strOrderColumn)
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim dt As DataTable = DorlaVex.C_Data.Table(SQL)

        ' dt1 is the result and dt2 holds the accumulators; both copy the query's column types
        ' under the names Col0, Col1 and so on.
        For i As Integer = 0 To dt.Columns.Count - 1
            dt1.Columns.Add("Col" & i, dt.Columns(i).DataType)
            dt2.Columns.Add("Col" & i, dt.Columns(i).DataType)
        Next

        ' dt2 gets NumberOfGroups + 2 rows: row 0 sums the current run of equal keys, rows 1 to
        ' NumberOfGroups sum each subtotal level, and the last row sums the grand total.
        For i As Integer = 0 To NumberOfGroups + 1
            dt2.Rows.Add(dt2.NewRow)
        Next

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim GroupStartLevel As Integer = -1

            For j As Integer = 0 To alSum.Count - 1
                If alSum(j) = False Then
                    If Not IsDBNull(dt.Rows(i)(j)) Then
                        ' Each non-grouping value goes into every accumulator: from row 0 when
                        ' grouping, otherwise from row 1, leaving row 0 unused; the first value is
                        ' assigned and later ones are added with +.
                        For k As Integer = IIf(bolGrouping, 0, 1) To dt2.Rows.Count - 1
                            If Not IsDBNull(dt.Rows(i)(j)) Then
                                If IsDBNull(dt2.Rows(k)(j)) Then
                                    If alFormat(j) = "" Then
                                        dt2.Rows(k)(j) = dt.Rows(i)(j)
                                    Else
                                        dt2.Rows(k)(j) = CalbeTra.c_format.to_string(dt.Rows(i)(j), alFormat(j))
                                    End If
                                Else
                                    If alFormat(j) = "" Then
                                        dt2.Rows(k)(j) += dt.Rows(i)(j)
                                    Else
                                        dt2.Rows(k)(j) += CalbeTra.c_format.to_string(dt.Rows(i)(j), alFormat(j))
                                    End If
                                End If
                            End If
                        Next
                    End If
                Else
                    ' GroupStartLevel becomes the first grouping column index where this row
                    ' differs from the next, with null against non-null counting as a change; on
                    ' the last row it is the first grouping column. It stays -1 while the next row
                    ' continues the same group.
                    If GroupStartLevel = -1 Then
                        If i = dt.Rows.Count - 1 Then
                            GroupStartLevel = j
                        Else
                            If Not IsDBNull(dt.Rows(i)(j)) And IsDBNull(dt.Rows(i + 1)(j)) Then
                                GroupStartLevel = j
                            ElseIf IsDBNull(dt.Rows(i)(j)) And Not IsDBNull(dt.Rows(i + 1)(j)) Then
                                GroupStartLevel = j
                            ElseIf Not IsDBNull(dt.Rows(i)(j)) AndAlso Not IsDBNull(dt.Rows(i + 1)(j)) AndAlso dt.Rows(i)(j) <> dt.Rows(i + 1)(j) Then
                                GroupStartLevel = j
                            End If
                        End If
                    End If
                End If
            Next

            ' Without grouping every row is emitted as read; with grouping only the last row of a
            ' run is, taking its non-grouping values from accumulator row 0, which is then
            ' cleared.
            If bolGrouping = False OrElse GroupStartLevel >= 0 Then
                Dim Row As DataRow = dt1.NewRow

                For j As Integer = 0 To alSum.Count - 1
                    If bolGrouping = False OrElse alSum(j) = True Then
                        Row(j) = dt.Rows(i)(j)
                    Else
                        Row(j) = dt2.Rows(0)(j)
                        dt2.Rows(0)(j) = DBNull.Value
                    End If
                    If Not IsDBNull(Row(j)) Then
                        If alFormat(j) <> "" Then
                            Row(j) = CalbeTra.c_format.to_string(Row(j), alFormat(j))
                        End If
                    End If
                Next
                Row(alSum.Count) = 0
                dt1.Rows.Add(Row)

                ' Subtotals are emitted deepest level first; e.g. NumberOfGroups = 2 and
                ' GroupStartLevel = 0 add a level-2 row from dt2 row 2 and then a level-1 row from
                ' dt2 row 1. Grouping columns after position j stay null.
                If GroupStartLevel >= 0 Then
                    If GroupStartLevel <= NumberOfGroups Then
                        For j As Integer = NumberOfGroups - 1 To GroupStartLevel Step -1
                            Row = dt1.NewRow

                            For k As Integer = 0 To alSum.Count - 1
                                If alSum(k) = True Then
                                    If k <= j Then
                                        Row(k) = dt.Rows(i)(k)
                                    End If
                                Else
                                    Row(k) = dt2.Rows(j + 1)(k)
                                    dt2.Rows(j + 1)(k) = DBNull.Value
                                End If
                                If Not IsDBNull(Row(k)) Then
                                    If alFormat(k) <> "" Then
                                        Row(k) = CalbeTra.c_format.to_string(Row(k), alFormat(k))
                                    End If
                                End If
                            Next
                            Row(alSum.Count) = j + 1
                            dt1.Rows.Add(Row)
                        Next
                    End If
                End If
            End If
        Next

        ' The grand-total row is added only when at least one row was emitted; its grouping
        ' columns stay null.
        If dt1.Rows.Count <> 0 Then
            Dim LastRow As DataRow = dt1.NewRow
            For k As Integer = 0 To alSum.Count - 1
                If alSum(k) <> True Then LastRow(k) = dt2.Rows(NumberOfGroups + 1)(k) : dt2.Rows(NumberOfGroups + 1)(k) = DBNull.Value
                If Not IsDBNull(LastRow(k)) Then
                    If alFormat(k) <> "" Then
                        LastRow(k) = CalbeTra.c_format.to_string(LastRow(k), alFormat(k))
                    End If
                End If
            Next
            LastRow(alSum.Count) = -1
            dt1.Rows.Add(LastRow)
        End If
        dt = Nothing

        Return dt1
    End Function
End Class
