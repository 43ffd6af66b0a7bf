' Builds an offer's wood-lot rows as one flat table of detail, subtotal, discount and grand-total
' rows, and writes the offer's prices back to the lots' billing data. GenHolzDt turns the chosen
' column IDs into one SQL query over a derived table that gives quantity, unit, unit price and VAT
' per lot. It walks the sorted result once to merge rows and emit group subtotals and a total. A
' second pass over that output computes prices and inserts discount lines. Both passes share an
' accumulator table with one row per group level, and SaveHAB_ANGEBOT_DATA fills the HAB_RECH_DATA
' rows that the derived table falls back to.
Imports DorlaVex
Imports CalbeTra

Partial Public Class C_Angebot


    ''' <summary>
    ''' alID holds the chosen column IDs, and empty entries are skipped. alFormat is replaced with
    ''' one format string per kept column, in select order. LEVELOFGROUP in the result is 0 for
    ''' detail and discount rows, 1 to NumberOfGroups for subtotals and -1 for the grand total.
    ''' </summary>
    Private Shared Function GenHolzDt(ByVal ID_ANGEBOT_KOPF As Integer, ByVal alID As ArrayList, ByVal bolGrouping As Boolean, ByVal NumberOfGroups As Integer, ByRef alFormat As ArrayList) As DataTable
        GenHolzDt = Nothing

        ' Later the same call is made again to find this base FROM text and replace it with the
        ' derived table TMP, so both calls must stay identical.
        Dim sFrom As String = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("ANGEBOT_HDS"), 39, "")

        Dim sHDSColumns As String = ""
        Dim sHDSOrderby As String = ""
        Dim alGroups As New ArrayList
        alFormat = New ArrayList

        ' The alias is named from i, so a skipped empty ID leaves a gap such as COL1, COL3.
        ' alGroups grows only for kept IDs, so its positions still match the select list.
        For i As Integer = 0 To alID.Count - 1
            If alID(i) <> "" Then
                Dim sFormat As String = ""

                sHDSColumns = sHDSColumns & IIf(sHDSColumns = "", "", ",") & WfpNGgen.C_Gen.GetColumn(WfpNGgen.C_Gen.TypGen("ANGEBOT_HDS"), alID(i), False, False, sFormat) & " AS COL" & (i + 1).ToString
                alFormat.Add(sFormat)

                sFrom = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("ANGEBOT_HDS"), alID(i), sFrom)

                ' A column is a grouping key when GetColumn returns text with both flags set;
                ' otherwise its values are summed into subtotals.
                alGroups.Add(WfpNGgen.C_Gen.GetColumn(WfpNGgen.C_Gen.TypGen("ANGEBOT_HDS"), alID(i), True, True, "") <> "")

                If alGroups(alGroups.Count - 1) Then
                    ' ORDER BY uses the 1-based select position, which equals alGroups.Count right
                    ' after the add; for example, the third kept column sorts as 3.
                    sHDSOrderby = sHDSOrderby & IIf(sHDSOrderby = "", "", ",") & alGroups.Count
                End If
            End If
        Next



        ' TMP has one row per lot linked to the offer. Unit and price come from the offer line if
        ' there is one, else from HAB_RECH_DATA, else from the lot's own unit with no price, and
        ' the unit's flags pick which quantity column is read. VAT is the offer line's if set;
        ' otherwise the wood type's VAT is used only when its rate is below the address's, else
        ' the address's. The inner join on HAB drops links that have no lot.
        sFrom = Replace(sFrom, WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("ANGEBOT_HDS"), 39, ""),
        "(SELECT ANGEBOT_HOLZ_HAB.ID_HAB,(CASE WHEN ANGEBOT_HOLZ.ID IS NOT NULL THEN (CASE WHEN T_ME0.FM=1 THEN HAB.KUBATUR WHEN T_ME0.RM=1 THEN HAB.MENGE_RM WHEN T_ME0.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME0.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME0.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME0.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME0.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME0.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END) WHEN HAB_RECH_DATA.ID_T_ME IS NOT NULL THEN (CASE WHEN T_ME2.FM=1 THEN HAB.KUBATUR WHEN T_ME2.RM=1 THEN HAB.MENGE_RM WHEN T_ME2.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME2.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME2.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME2.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME2.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME2.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END) ELSE  (CASE WHEN T_ME1.FM=1 THEN HAB.KUBATUR WHEN T_ME1.RM=1 THEN HAB.MENGE_RM WHEN T_ME1.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME1.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME1.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME1.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME1.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME1.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END) END) AS MENGE,(CASE WHEN ANGEBOT_HOLZ.ID IS NOT NULL          THEN ANGEBOT_HOLZ.ID_T_ME WHEN HAB_RECH_DATA.ID_T_ME IS NOT NULL THEN T_ME2.ID ELSE HAB.ID_T_ME END) AS ID_T_ME,(CASE WHEN ANGEBOT_HOLZ.ID IS NOT NULL THEN ANGEBOT_HOLZ.PREIS_EINH WHEN HAB_RECH_DATA.PREIS_EINH IS NOT NULL THEN HAB_RECH_DATA.PREIS_EINH ELSE NULL END) AS PREIS_EINH,(CASE WHEN ANGEBOT_HOLZ.ID_T_MWST IS NOT NULL THEN ANGEBOT_HOLZ.ID_T_MWST ELSE (CASE WHEN ADRMWST.PROZENT > HSMWST.PROZENT THEN HSMWST.ID ELSE ADRMWST.ID END) END) AS ID_T_MWST FROM ANGEBOT_KOPF LEFT JOIN T_GESCHAEFTSFALL ON T_GESCHAEFTSFALL.ID = ANGEBOT_KOPF.ID_T_GESCHAEFTSFALL LEFT JOIN (SELECT TOP 1 CHARINDEX(';uchWaldbesitzer;',';'+MODEL+';') AS WPOS FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1) A ON 1=1 LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS LEFT JOIN ACL ON ACL.ID = ANGEBOT_KOPF.ID_ACL LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID LEFT JOIN ANGEBOT_HOLZ ON  ANGEBOT_HOLZ.ID = ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ LEFT JOIN T_ME T_ME0 ON T_ME0.ID = ANGEBOT_HOLZ.ID_T_ME LEFT JOIN HAB ON HAB.ID = ANGEBOT_HOLZ_HAB.ID_HAB LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB.ID_HAB_KOPF LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF LEFT JOIN T_ME T_ME1 ON T_ME1.ID = HAB.ID_T_ME LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = ANGEBOT_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = ANGEBOT_KOPF.ID_T_KAT_ADRESS LEFT JOIN T_ME T_ME2 ON T_ME2.ID = ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME) LEFT JOIN ADR ON ADR.ID = (CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN (CASE WHEN T_GESCHAEFTSFALL.IST_VERMITTLUNG = 1 THEN (CASE WHEN ISNULL(A.WPOS,0) = 0 THEN HAB_KOPF_DEF.ID_ADR_WB ELSE HAB_LOS_KOPF.ID_ADR_WB END) ELSE ACL.ID_ADR END) ELSE ANGEBOT_KOPF.ID_ADR_KU END) LEFT JOIN T_MWST ADRMWST ON ADRMWST.ID = ADR.ID_T_MWST LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE LEFT JOIN T_MWST HSMWST ON HSMWST.ID = T_HOLZSORTE.ID_T_MWST AND (T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 OR T_KAT_ADRESS.IST_WALDBESITZER = 1) WHERE ANGEBOT_KOPF.ID = " & CStr(ID_ANGEBOT_KOPF) & ") TMP INNER JOIN HAB ON HAB.ID = TMP.ID_HAB INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF LEFT JOIN T_ME TMP_ME ON TMP_ME.ID = TMP.ID_T_ME")

        ' These ten columns always follow the chosen ones. Only the first six get an alGroups
        ' flag: MENGE and PREIS are summed, while unit, unit price, unit ID and VAT ID are keys.
        ' The last four are filled in code and are outside every loop bounded by alGroups.Count.
        sHDSColumns = sHDSColumns & IIf(sHDSColumns = "", "", ",") & "TMP.MENGE,TMP_ME.KURZ,TMP.PREIS_EINH,CAST(NULL as numeric(10,2)) AS PREIS,TMP.ID_T_ME,TMP.ID_T_MWST,CAST(0 as int) AS LEVELOFGROUP,CAST(TMP.ID_HAB As nvarchar(MAX)) AS WRITEID,CAST(NULL as int) AS ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF,CAST(NULL as int) AS ID_ANGEBOT_HOLZ_ABSCHLAG"
        alGroups.Add(False)
        alGroups.Add(True)
        alGroups.Add(True)
        alGroups.Add(False)
        alGroups.Add(True)
        alGroups.Add(True)

        ' Sorting by unit and unit price after the chosen keys puts rows that differ only in these
        ' next to each other, so they can merge.
        sHDSOrderby = sHDSOrderby & IIf(sHDSOrderby = "", "", ",") & "TMP_ME.KURZ,TMP.PREIS_EINH"

        Dim sSQL As String = "SELECT " & sHDSColumns & " FROM " & sFrom & IIf(sHDSOrderby = "", "", " ORDER BY " & sHDSOrderby)

        ' dtHAB_LOSGr1 is the result. dtHAB_LOSGr2 is the accumulator: row 0 holds sums for the
        ' pending detail row, rows 1 to NumberOfGroups hold each subtotal level, and its last row
        ' holds the grand total.
        Dim dtHAB_LOSGr1 As New DataTable
        Dim dtHAB_LOSGr2 As New DataTable

        Dim sIDHabs As String = ""

        ' For each discount header of the offer this gets its lowest lot ID. The merged detail row
        ' containing that ID receives the header.
        Dim dtAHAB As DataTable = C_Data.Table(" SELECT MIN(ID_HAB) AS ID_HAB,ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF FROM ANGEBOT_HOLZ_HAB WHERE ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF =  " & CStr(ID_ANGEBOT_KOPF) & " GROUP BY ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF HAVING ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF Is Not NULL")

        Dim dtTmp As DataTable = C_Data.Table(sSQL)
        Dim drNew As DataRow

        For i As Integer = 0 To dtTmp.Columns.Count - 1
            dtHAB_LOSGr1.Columns.Add(dtTmp.Columns(i).ColumnName, dtTmp.Columns(i).DataType)
            dtHAB_LOSGr2.Columns.Add(dtTmp.Columns(i).ColumnName, dtTmp.Columns(i).DataType)
        Next
        For i As Integer = 0 To NumberOfGroups + 1
            dtHAB_LOSGr2.Rows.Add(dtHAB_LOSGr2.NewRow)
        Next
        With dtTmp
            Dim iStartGroupLevel As Integer
            For r As Integer = 0 To .Rows.Count - 1
                iStartGroupLevel = -1

                For c As Integer = 0 To alGroups.Count - 1
                    ' Summable values go into every accumulator row. Row 0 is skipped when not
                    ' grouping, because each source row then becomes its own detail row.
                    If alGroups(c) = False Then
                        If IsDBNull(.Rows(r).Item(c)) = False Then
                            For i As Integer = IIf(bolGrouping, 0, 1) To dtHAB_LOSGr2.Rows.Count - 1
                                If IsDBNull(dtHAB_LOSGr2.Rows(i).Item(c)) Then
                                    dtHAB_LOSGr2.Rows(i).Item(c) = .Rows(r).Item(c)
                                Else
                                    dtHAB_LOSGr2.Rows(i).Item(c) = dtHAB_LOSGr2.Rows(i).Item(c) + .Rows(r).Item(c)
                                End If
                            Next

                        End If
                    ElseIf iStartGroupLevel = -1 Then
                        ' The first key column whose value differs from the next row's, by value
                        ' or by null, marks where a group ends. The last row ends at the first key
                        ' column, which closes all groups. The column index found is used directly
                        ' as the group level, tying the first NumberOfGroups columns to the
                        ' levels.
                        If r = .Rows.Count - 1 Then
                            iStartGroupLevel = c
                        ElseIf IsDBNull(.Rows(r).Item(c)) = False And IsDBNull(.Rows(r + 1).Item(c)) Then
                            iStartGroupLevel = c
                        ElseIf IsDBNull(.Rows(r).Item(c)) And IsDBNull(.Rows(r + 1).Item(c)) = False Then
                            iStartGroupLevel = c
                        ElseIf IsDBNull(.Rows(r).Item(c)) = False AndAlso IsDBNull(.Rows(r + 1).Item(c)) = False AndAlso .Rows(r).Item(c) <> .Rows(r + 1).Item(c) Then
                            iStartGroupLevel = c
                        End If
                    End If
                Next

                ' Collects the lot IDs merged into the pending detail row.
                sIDHabs = sIDHabs & IIf(sIDHabs = "", "", ",") & .Rows(r)("WRITEID").ToString

                ' Without grouping, every source row gives a detail row. With grouping, a row is
                ' emitted only where a key changes, and the rows in between only add into the
                ' accumulator.
                If bolGrouping = False OrElse iStartGroupLevel >= 0 Then
                    drNew = dtHAB_LOSGr1.NewRow
                    For i As Integer = 0 To alGroups.Count - 1
                        If bolGrouping = False OrElse alGroups(i) = True Then
                            drNew(i) = .Rows(r).Item(i)
                        Else
                            ' Merged sums come from accumulator row 0, which is cleared for the
                            ' next detail row.
                            drNew(i) = dtHAB_LOSGr2.Rows(0).Item(i)
                            dtHAB_LOSGr2.Rows(0).Item(i) = System.DBNull.Value
                        End If
                    Next

                    drNew("WRITEID") = sIDHabs
                    drNew("LEVELOFGROUP") = 0
                    For i As Integer = 0 To dtAHAB.Rows.Count - 1
                        ' Commas on both sides stop partial matches: ID 5 is not found in "15,25"
                        ' but is found in "5,15". The matched header is removed so it cannot
                        ' attach twice, and Exit For follows at once so the removal skips nothing.
                        If InStr("," & sIDHabs & ",", "," & dtAHAB.Rows(i)("ID_HAB") & ",") Then
                            drNew("ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF") = dtAHAB.Rows(i)("ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF")
                            dtAHAB.Rows.Remove(dtAHAB.Rows(i))
                            Exit For
                        End If
                    Next
                    dtHAB_LOSGr1.Rows.Add(drNew)

                    sIDHabs = ""

                    ' Subtotals run from the deepest level up to the changed key. With
                    ' NumberOfGroups 2, a change at column 0 gives level 2 then level 1, and a
                    ' change at column 1 gives only level 2. A change at NumberOfGroups or beyond
                    ' gives none.
                    If iStartGroupLevel <> -1 And iStartGroupLevel <= NumberOfGroups Then
                        For i As Integer = NumberOfGroups - 1 To iStartGroupLevel Step -1
                            drNew = dtHAB_LOSGr1.NewRow
                            For c As Integer = 0 To alGroups.Count - 1
                                If alGroups(c) = True Then
                                    If c <= i Then
                                        ' A level-L subtotal shows only the keys in columns 0 to
                                        ' L-1, taken from the last row of its group.
                                        drNew(c) = .Rows(r).Item(c)
                                    End If
                                Else
                                    drNew(c) = dtHAB_LOSGr2.Rows(i + 1).Item(c)
                                    dtHAB_LOSGr2.Rows(i + 1).Item(c) = System.DBNull.Value
                                End If
                            Next
                            drNew("LEVELOFGROUP") = (i + 1)
                            dtHAB_LOSGr1.Rows.Add(drNew)
                        Next
                    End If
                End If
            Next
        End With

        ' The grand total is added only if some row was emitted. It reads the last accumulator
        ' row, which no earlier step clears.
        If dtHAB_LOSGr1.Rows.Count Then
            drNew = dtHAB_LOSGr1.NewRow
            For i As Integer = 0 To alGroups.Count - 1
                If alGroups(i) = True Then
                Else
                    drNew(i) = dtHAB_LOSGr2.Rows(NumberOfGroups + 1).Item(i)
                    dtHAB_LOSGr2.Rows(NumberOfGroups + 1).Item(i) = System.DBNull.Value
                End If
            Next
            drNew("LEVELOFGROUP") = -1
            dtHAB_LOSGr1.Rows.Add(drNew)
        End If

        dtTmp = Nothing

        ' Any header left here was matched by no detail row, so its discount lines and the header
        ' itself are deleted.
        For i As Integer = dtAHAB.Rows.Count - 1 To 0 Step -1
            C_Data.ExecuteSQL("DELETE FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & dtAHAB.Rows(i)("ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF").ToString & vbCrLf & "DELETE FROM ANGEBOT_HOLZ_ABSCHLAG_KOPF WHERE ID = " & dtAHAB.Rows(i)("ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF").ToString)

        Next

        ' Prices are not summed by SQL but in the second pass below, so PREIS is reset in every
        ' accumulator row.
        For j As Integer = 0 To NumberOfGroups + 1
            dtHAB_LOSGr2.Rows(j)("PREIS") = DBNull.Value
        Next

        Dim r2 As String
        Dim iRow As Integer = 0
        While iRow <= dtHAB_LOSGr1.Rows.Count - 1

            r2 = ""
            If dtHAB_LOSGr1.Rows(iRow)("LEVELOFGROUP") = 0 Then
                If IsNumeric(dtHAB_LOSGr1.Rows(iRow)("MENGE")) And IsNumeric(dtHAB_LOSGr1.Rows(iRow)("PREIS_EINH")) Then
                    ' The product is formatted with 0.00 and converted back before summing, so
                    ' totals add the formatted values; for example, 12.5 × 40 gives 500.00.
                    r2 = C_format.to_string(CDbl(dtHAB_LOSGr1.Rows(iRow)("MENGE")) * CDbl(dtHAB_LOSGr1.Rows(iRow)("PREIS_EINH")), "0.00")
                    For ii As Integer = 0 To NumberOfGroups + 1
                        dtHAB_LOSGr2.Rows(ii)("PREIS") = IIf(IsDBNull(dtHAB_LOSGr2.Rows(ii)("PREIS")), 0, dtHAB_LOSGr2.Rows(ii)("PREIS")) + CDbl(r2)
                    Next
                End If
            Else
                Select Case CInt(dtHAB_LOSGr1.Rows(iRow)("LEVELOFGROUP"))
                    Case -1
                        r2 = C_format.to_string(dtHAB_LOSGr2.Rows(dtHAB_LOSGr2.Rows.Count - 1)("PREIS").ToString, "0.00")
                    Case Else
                        ' A level-L subtotal reads accumulator row L, then clears rows L up to the
                        ' one before the grand total. Deeper levels then start fresh for the next
                        ' group while the total keeps counting.
                        r2 = C_format.to_string(dtHAB_LOSGr2.Rows(dtHAB_LOSGr1.Rows(iRow)("LEVELOFGROUP")).Item("PREIS"), "0.00")
                        For i1 As Integer = dtHAB_LOSGr1.Rows(iRow)("LEVELOFGROUP") To dtHAB_LOSGr2.Rows.Count - 2
                            dtHAB_LOSGr2.Rows(i1).Item("PREIS") = DBNull.Value
                        Next
                End Select

            End If

            If r2 = "" Then
                dtHAB_LOSGr1.Rows(iRow).Item("PREIS") = DBNull.Value
            Else
                dtHAB_LOSGr1.Rows(iRow).Item("PREIS") = CDbl(r2)
            End If


            ' Discounts apply only to detail rows that got a header. The percent type uses this
            ' row's PREIS as its base and the per-quantity type uses its MENGE; for example, WERT
            ' 5 as a percent of 500.00 gives 25.00.
            If dtHAB_LOSGr1.Rows(iRow)("LEVELOFGROUP") = 0 AndAlso dtHAB_LOSGr1.Rows(iRow)("ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF").ToString <> "" Then
                Dim dBasis As Decimal = 0
                Dim dMenge As Decimal = 0
                If dtHAB_LOSGr1.Rows(iRow)("PREIS").ToString <> "" Then
                    dBasis = CDec(dtHAB_LOSGr1.Rows(iRow)("PREIS"))
                End If
                If dtHAB_LOSGr1.Rows(iRow)("MENGE").ToString <> "" Then
                    dMenge = CDec(dtHAB_LOSGr1.Rows(iRow)("MENGE"))
                End If
                Dim dtA As DataTable = C_Data.Table(" SELECT ID,WERT,WERT_TYP,BEZEICHNUNG FROM ANGEBOT_HOLZ_ABSCHLAG WHERE ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF = " & dtHAB_LOSGr1.Rows(iRow)("ID_ANGEBOT_HOLZ_ABSCHLAG_KOPF").ToString & " ORDER BY ID")
                For j As Integer = 0 To dtA.Rows.Count - 1
                    drNew = dtHAB_LOSGr1.NewRow
                    Select Case dtA.Rows(j)("WERT_TYP")
                        Case 1 'Fix
                            drNew("PREIS") = C_format.to_string(dtA.Rows(j)("WERT"), "0.00")
                        Case 2 'Prozentual
                            drNew("PREIS") = C_format.to_string((dtA.Rows(j)("WERT") * dBasis) / 100, "0.00")
                        Case 3 'Pro Menge
                            drNew("PREIS") = C_format.to_string((dtA.Rows(j)("WERT") * dMenge), "0.00")
                    End Select
                    drNew("LEVELOFGROUP") = 0
                    drNew("ID_ANGEBOT_HOLZ_ABSCHLAG") = dtA.Rows(j)("ID")
                    ' Inserting at iRow + 1 + j keeps discount lines in ID order just below their
                    ' detail row and above its subtotal rows. Those subtotals are read later in
                    ' this loop, so each discount is already in every accumulator by then.
                    dtHAB_LOSGr1.Rows.InsertAt(drNew, iRow + 1 + j)
                    If drNew("PREIS").ToString <> "" Then
                        For j1 As Integer = 0 To NumberOfGroups + 1
                            dtHAB_LOSGr2.Rows(j1)("PREIS") = IIf(IsDBNull(dtHAB_LOSGr2.Rows(j1)("PREIS")), 0, dtHAB_LOSGr2.Rows(j1)("PREIS")) + drNew("PREIS")
                        Next
                    End If
                Next
                ' Skips the inserted rows: if revisited, they would pass as level-0 rows without
                ' MENGE, and their PREIS would be overwritten with null.
                iRow = iRow + dtA.Rows.Count
                dtA = Nothing
            End If
            iRow = iRow + 1
        End While

        Return dtHAB_LOSGr1

    End Function

    ''' <summary>
    ''' Creates a HAB_RECH_DATA row for every lot on the offer's lines that has none for the offer's
    ''' address category, stamping the current user as creator and modifier. It then copies
    ''' contract, customer address, unit, unit price and VAT from the offer line onto those rows.
    ''' The insert must run first so the update also reaches the new rows.
    ''' </summary>
    Public Shared Sub SaveHAB_ANGEBOT_DATA(ByVal ID_ANGEBOT_KOPF As Integer)
        C_Data.ExecuteSQL("INSERT INTO HAB_RECH_DATA (ID_HAB,ID_USERS,ID_USERS_ANDERUNG,ID_T_KAT_ADRESS) SELECT ANGEBOT_HOLZ_HAB.ID_HAB," & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ",ANGEBOT_KOPF.ID_T_KAT_ADRESS FROM ANGEBOT_KOPF INNER JOIN ANGEBOT_HOLZ ON ANGEBOT_HOLZ.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ = ANGEBOT_HOLZ.ID LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = ANGEBOT_KOPF.ID_T_KAT_ADRESS AND ANGEBOT_HOLZ_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB WHERE HAB_RECH_DATA.ID Is NULL AND ANGEBOT_KOPF.ID = " & CStr(ID_ANGEBOT_KOPF))
        C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET ID_VERTRAG_KOPF= ANGEBOT_KOPF.ID_VERTRAG_KOPF,ID_ADR         = ANGEBOT_KOPF.ID_ADR_KU,ID_T_ME        = ANGEBOT_HOLZ.ID_T_ME,PREIS_EINH     = ANGEBOT_HOLZ.PREIS_EINH,ID_T_MWST      = ANGEBOT_HOLZ.ID_T_MWST FROM ANGEBOT_KOPF INNER JOIN ANGEBOT_HOLZ ON ANGEBOT_HOLZ.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ = ANGEBOT_HOLZ.ID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = ANGEBOT_KOPF.ID_T_KAT_ADRESS AND ANGEBOT_HOLZ_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB WHERE ANGEBOT_KOPF.ID = " & CStr(ID_ANGEBOT_KOPF))

    End Sub

End Class
