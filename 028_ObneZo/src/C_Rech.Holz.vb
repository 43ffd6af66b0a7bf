' Rewrites the stored RECH_HOLZ rows of one RECH_KOPF record from a DataTable that GenHolzDt
' builds. SaveCol first clears the RECH_HOLZ_HAB links. It then adds or deletes RECH_HOLZ rows
' until their count equals the generated row count, and pairs the generated rows with the stored
' IDs in ascending ID order. Finally it builds one SQL batch that fills two table variables in
' chunks of at most 1000 rows, updates RECH_HOLZ from them and relinks the RECH_HOLZ_HAB rows.
Imports CalbeTra.c_format
Imports DorlaVex.C_Data
Imports CalbeTra
Imports LanviVo
Imports DorlaVex
Partial Public Class C_Rech
    Private Shared Sub SaveCol(pIdRechKopf As Integer, pIdArrList As ArrayList, pGrouping As Boolean, pNumberOfGroups As Integer, pTypGenDt As String)
        ' Indices 1 to 12 hold the SQL literal for COL1 to COL12; index 0 is never used.
        Dim myCol(12) As String
        Dim myCellArr As String()
        Dim myNextColFormat As New ArrayList
        ' myNextColFormat is filled by GenHolzDt and read below with one entry per column, entry
        ' j-1 for COLj.
        Dim myRechHolzDt As DataTable = GenHolzDt(pIdRechKopf, pIdArrList, pGrouping, pNumberOfGroups, myNextColFormat, pTypGenDt)
        Dim myRechHolzHabTable As DataTable
        Dim myRechHolzDbTable As DataTable
        Dim myValues As ArrayList
        Dim myStrSql As ArrayList
        Dim myCountRows As Integer
        Dim myStrValues As ArrayList
        ' This unlinks every RECH_HOLZ_HAB row of this record first, so none of them still points
        ' to a RECH_HOLZ row that the steps below may delete.
        ExecuteSQL("UPDATE RECH_HOLZ_HAB SET ID_RECH_HOLZ = NULL WHERE ID_RECH_KOPF = " & pIdRechKopf)
        myStrSql = New ArrayList
        myCountRows = Table("SELECT COUNT(ID) FROM RECH_HOLZ WHERE ID_RECH_KOPF = " & pIdRechKopf).Rows(0)(0)
        If myCountRows <> myRechHolzDt.Rows.Count Then
            If myCountRows < myRechHolzDt.Rows.Count Then
                myStrSql = New ArrayList
                ' This sends the first 1000 missing rows at a time, up to 1000 per statement. For
                ' example, with 0 existing and 2500 needed, the loop adds two 1000-row statements,
                ' and the last statement adds 500.
                Do Until myRechHolzDt.Rows.Count - myCountRows <= 1000
                    If myStrSql.Count = 0 Then
                        ' StrDup gives 1000 "(" characters, each turned into ",(id)", and Mid
                        ' drops the leading comma, which leaves "(id),(id),...".
                        myStrSql.Add("INSERT INTO RECH_HOLZ (ID_RECH_KOPF) VALUES " & Mid(StrDup(1000, "(").Replace("(", ",(" & pIdRechKopf & ")"), 2))
                    Else
                        ' Every full chunk inserts the same blank rows, so the previous statement
                        ' is reused as it is.
                        myStrSql.Add(myStrSql(myStrSql.Count - 1))
                    End If
                    myCountRows += 1000
                Loop
                myStrSql.Add("INSERT INTO RECH_HOLZ (ID_RECH_KOPF) VALUES " & Mid(StrDup(myRechHolzDt.Rows.Count - myCountRows, "(").Replace("(", ",(" & pIdRechKopf & ")"), 2))
                ExecuteSQL(Join(myStrSql.ToArray, vbNewLine))
            ElseIf myRechHolzDt.Rows.Count = 0 Then
                ExecuteSQL("DELETE FROM RECH_HOLZ WHERE ID_RECH_KOPF=" & pIdRechKopf)
            Else
                ' Surplus rows are trimmed by keeping the highest IDs. For example, with IDs 10 to
                ' 14 and 3 needed, TOP 3 DESC returns 14, 13 and 12, and the line below deletes
                ' IDs under 12.
                myRechHolzHabTable = Table("SELECT TOP " & myRechHolzDt.Rows.Count & " ID FROM RECH_HOLZ WHERE ID_RECH_KOPF=" & pIdRechKopf & " ORDER BY ID DESC")
                If myRechHolzHabTable.Rows.Count > 0 Then
                    ExecuteSQL("DELETE FROM RECH_HOLZ WHERE ID_RECH_KOPF=" & pIdRechKopf & " AND ID < " & myRechHolzHabTable.Rows(myRechHolzHabTable.Rows.Count - 1)("ID"))
                End If
                myRechHolzHabTable = Nothing
            End If
        End If

        ' Ascending order is what pairs generated row i with stored ID i below, so both tables
        ' must have the same row count here.
        myRechHolzDbTable = Table("SELECT ID FROM RECH_HOLZ WHERE ID_RECH_KOPF = " & pIdRechKopf & " ORDER BY ID")
        myStrSql = New ArrayList
        ' This table variable mirrors the RECH_HOLZ columns that get written. Its text lengths
        ' match the truncation to 300 characters for COL1 and 150 for the other columns.
        myStrSql.Add(
            "Declare @RechHolz TABLE (ID int," & _
                                "COL1 nvarchar(300)," & _
                                "COL2 nvarchar(150)," & _
                                "COL3 nvarchar(150)," & _
                                "COL4 nvarchar(150)," & _
                                "COL5 nvarchar(150)," & _
                                "COL6 nvarchar(150)," & _
                                "COL7 nvarchar(150)," & _
                                "COL8 nvarchar(150)," & _
                                "COL9 nvarchar(150)," & _
                                "COL10 nvarchar(150)," & _
                                "COL11 nvarchar(150)," & _
                                "COL12 nvarchar(150)," & _
                                "ID_T_ME int NULL," & _
                                "PREIS_EINH numeric(10,2)," & _
                                "MENGE numeric(10,3)," & _
                                "PREIS numeric(17,2)," & _
                                "ID_T_MWST int," & _
                                "SUBTOTAL bit," & _
                                "ID_RECH_HOLZ_ABSCHLAG int)")
        myValues = New ArrayList
        ' This holds each HAB ID with the RECH_HOLZ row it should point to afterwards.
        myStrSql.Add("Declare @Tbl TABLE (ID_RECH_HOLZ INT,ID_HAB INT,ID_RECH_HOLZ_ABSCHLAG_KOPF INT)")
        myStrValues = New ArrayList

        For i = 0 To myRechHolzDt.Rows.Count - 1
            Dim myRow As DataRow = myRechHolzDt.Rows(i)
            ReDim myCol(12)
            For j = 1 To 12
                ' A COL column that the generated table lacks, or a DBNull value, becomes SQL
                ' NULL.
                If myRechHolzDt.Columns.Contains("COL" & j) AndAlso Not IsDBNull(myRow("COL" & j)) Then
                    ' An empty format entry means the raw value is used, and any other entry is
                    ' passed to to_string.
                    If myNextColFormat(j - 1) = "" Then
                        myCol(j) = myRow("COL" & j)
                    Else
                        myCol(j) = to_string(myRow("COL" & j), myNextColFormat(j - 1))
                    End If
                    ' The value is cut to the column length before quotes are doubled, so the
                    ' escaped literal may be longer than the cut value.
                    If j = 1 Then
                        myCol(j) = "'" & Left(myCol(j), 300).Replace("'", "''") & "'"
                    Else
                        myCol(j) = "'" & Left(myCol(j), 150).Replace("'", "''") & "'"
                    End If

                Else
                    myCol(j) = "NULL"
                End If
            Next
            ' Decimal values have commas swapped for dots so that a comma decimal separator still
            ' yields a valid SQL number. SUBTOTAL is 0 only for rows with LEVELOFGROUP 0.
            myValues.Add("(" &
                         myRechHolzDbTable.Rows(i)(0) & "," &
                         myCol(1) & "," &
                         myCol(2) & "," &
                         myCol(3) & "," &
                         myCol(4) & "," &
                         myCol(5) & "," &
                         myCol(6) & "," &
                         myCol(7) & "," &
                         myCol(8) & "," &
                         myCol(9) & "," &
                         myCol(10) & "," &
                         myCol(11) & "," &
                         myCol(12) & "," &
                         IIf(IsDBNull(myRow("ID_T_ME")), "NULL", myRow("ID_T_ME")) & "," &
                         IIf(IsDBNull(myRow("PREIS_EINH")), "NULL", myRow("PREIS_EINH").ToString.Replace(",", ".")) & "," &
                         IIf(IsDBNull(myRow("MENGE")), "NULL", myRow("MENGE").ToString.Replace(",", ".")) & "," &
                         IIf(IsDBNull(myRow("PREIS")), "NULL", myRow("PREIS").ToString.Replace(",", ".")) & "," &
                         IIf(IsDBNull(myRow("ID_T_MWST")), "NULL", myRow("ID_T_MWST")) & "," &
                         IIf(myRow("LEVELOFGROUP") = 0, 0, 1) & "," &
                         IIf(IsDBNull(myRow("ID_RECH_HOLZ_ABSCHLAG")), "NULL", myRow("ID_RECH_HOLZ_ABSCHLAG").ToString) &
                         ")")
            ' SQL Server accepts at most 1000 rows in one VALUES list, so full chunks are flushed
            ' here and the remainder after the loop.
            If myValues.Count = 1000 Then
                myStrSql.Add(
                    "INSERT INTO @RechHolz (ID,COL1,COL2,COL3,COL4,COL5,COL6,COL7,COL8,COL9,COL10,COL11,COL12,ID_T_ME,PREIS_EINH,MENGE,PREIS,ID_T_MWST,SUBTOTAL,ID_RECH_HOLZ_ABSCHLAG) " &
                    "VALUES " & Join(myValues.ToArray, ",")
                )
                myValues = New ArrayList
            End If
            '*** Holzhabellen speichern
            If myRow("LEVELOFGROUP") = 0 AndAlso myRow("WRITEID").ToString <> "" Then
                ' WRITEID is a comma-separated list of HAB IDs. Each one is linked to this row,
                ' and only rows with LEVELOFGROUP 0 are linked.
                myCellArr = Split(myRow("WRITEID").ToString, ",")
                For j = 0 To UBound(myCellArr)
                    ' An empty ID_RECH_HOLZ_ABSCHLAG_KOPF is written as NULL.
                    myStrValues.Add("(" & myRechHolzDbTable.Rows(i)(0) & "," & myCellArr(j) & "," & IIf(myRow("ID_RECH_HOLZ_ABSCHLAG_KOPF").ToString = "", "NULL", myRow("ID_RECH_HOLZ_ABSCHLAG_KOPF").ToString) & ")")
                    If myStrValues.Count = 1000 Then
                        myStrSql.Add("INSERT INTO @Tbl (ID_RECH_HOLZ,ID_HAB,ID_RECH_HOLZ_ABSCHLAG_KOPF) VALUES " & Join(myStrValues.ToArray, ","))
                        myStrValues = New ArrayList
                    End If
                Next
            End If

        Next
        ' This flushes the last partial chunks, which hold fewer than 1000 rows.
        If myValues.Count > 0 Then
            myStrSql.Add(
                "INSERT INTO @RechHolz (ID,COL1,COL2,COL3,COL4,COL5,COL6,COL7,COL8,COL9,COL10,COL11,COL12,ID_T_ME,PREIS_EINH,MENGE,PREIS,ID_T_MWST,SUBTOTAL,ID_RECH_HOLZ_ABSCHLAG) " &
                "VALUES " & Join(myValues.ToArray, ",")
            )
            myValues = New ArrayList
        End If
        If myStrValues.Count > 0 Then
            myStrSql.Add("INSERT INTO @Tbl (ID_RECH_HOLZ,ID_HAB,ID_RECH_HOLZ_ABSCHLAG_KOPF) VALUES " & Join(myStrValues.ToArray, ","))
            myStrValues = New ArrayList
        End If
        ' More than two entries means at least one INSERT follows the two DECLAREs, which happens
        ' only when rows were generated. With none, no update runs and the links cleared at the
        ' start stay NULL.
        If myStrSql.Count > 2 Then
            '*** Update auf RECH_HOLZ
            myStrSql.Add(
                "UPDATE RECH_HOLZ SET " &
                    "COL1 = A.COL1," &
                    "COL2 = A.COL2," &
                    "COL3 = A.COL3," &
                    "COL4 = A.COL4," &
                    "COL5 = A.COL5," &
                    "COL6 = A.COL6," &
                    "COL7 = A.COL7," &
                    "COL8 = A.COL8," &
                    "COL9 = A.COL9," &
                    "COL10 = A.COL10," &
                    "COL11 = A.COL11," &
                    "COL12 = A.COL12," &
                    "ID_T_ME = A.ID_T_ME," &
                    "PREIS_EINH = A.PREIS_EINH," &
                    "MENGE = A.MENGE," &
                    "PREIS = A.PREIS," &
                    "ID_T_MWST = A.ID_T_MWST," &
                    "SUBTOTAL = A.SUBTOTAL," &
                    "ID_RECH_HOLZ_ABSCHLAG = A.ID_RECH_HOLZ_ABSCHLAG," &
                    "DATUM_ANDERUNG = GETDATE()," &
                    "ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " " &
                    "FROM @RechHolz A " &
                    "INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID = A.ID")
            '*** Update auf RECH_HOLZ_HAB
            myStrSql.Add(
                "UPDATE RECH_HOLZ_HAB SET RECH_HOLZ_HAB.ID_RECH_HOLZ = A.ID_RECH_HOLZ,ID_RECH_HOLZ_ABSCHLAG_KOPF=A.ID_RECH_HOLZ_ABSCHLAG_KOPF FROM RECH_HOLZ_HAB " &
                "LEFT JOIN @Tbl A ON A.ID_HAB = RECH_HOLZ_HAB.ID_HAB " &
                "WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = " & pIdRechKopf)
            ' The whole list goes out as one batch because the table variables exist only within
            ' the batch that declares them. The LEFT JOIN above also sets ID_RECH_HOLZ and
            ' ID_RECH_HOLZ_ABSCHLAG_KOPF to NULL for HAB rows of this record that have no entry in
            ' @Tbl.
            ExecuteSQL(Join(myStrSql.ToArray, vbNewLine))
        End If
    End Sub
End Class
