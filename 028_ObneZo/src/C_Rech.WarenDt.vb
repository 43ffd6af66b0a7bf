' Builds a goods-line table for one node type. The requested ids become select columns, FROM parts
' and sort keys through C_Gen, the query runs through C_Data.Table, and the result is copied into
' a table with columns Col0, Col1 and so on plus a trailing level column. Columns for which the
' second GetColumn call returns a name act as group keys. All other columns are summed into a
' scratch table that holds one accumulator row per level, and each accumulator is emptied when a
' key changes in the next row. Detail rows get level 0, subtotal rows get their group level, and a
' final grand-total row gets -1.
#Region "Option/Import"
Imports CalbeTra
Imports DorlaVex
Imports WfpNGgen
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

#End Region

Partial Public Class C_Rech

#Region "Methods"


    ''' ----------------------------------------------------------------------------------------
    ''' <summary>
    ''' Generates Datatable from ALIS table Warenbezeichnung
    ''' </summary>
    ''' <param name="pNodeTag">TypKey_Key</param>
    ''' <param name="pStrFrom">Primary Key (Multikey No-colon separated)</param>
    ''' <param name="pStrWhere">String to select certain records</param>
    ''' <param name="pAlId">arraylist with ALIS-Ids to to load</param>
    ''' <param name="pGrouping">true if items will be grouped</param>
    ''' <param name="pNumberOfGroups">number of groups</param>
    ''' <returns>Datatable with loaded data</returns>
    ''' <exclude>
    ''' Exclude from Documentation
    ''' </exclude>
    ''' ----------------------------------------------------------------------------------------
    Public Shared Function GenWarenDt(ByVal pNodeTag As String, _
                                      ByVal pStrFrom As String, _
                                      ByVal pStrWhere As String, _
                                      ByVal pAlId As ArrayList, _
                                      ByVal pGrouping As Boolean, _
                                      ByVal pNumberOfGroups As Integer) As DataTable

        Dim strSelect As String
        Dim strSort As String
        Dim alColObligator As ArrayList
        Dim alColFormat As ArrayList

        Dim ixQuantity As Integer
        Dim ixText As Integer

        Dim dt As DataTable
        Dim orgdt As DataTable
        Dim dr As DataRow

        Dim CurrentRow As Integer
        Dim CountRow As Integer

        Dim dr_index As Object
        Dim group_index As Integer

        Dim strColumnName As String
        Dim strFormat As String
        ' An empty type ends the call with Nothing before any query is built. An empty column list
        ' does the same later, because the function result is only assigned at the very end.
        If C_Gen.TypGen(pNodeTag) = "" Then Return Nothing

        strSelect = ""
        ' RECH_WAREN.ORDNUNG is the default sort, and VERTRAG and AUFTRAG switch to their own
        ' ORDNUNG column. Key columns are appended to it by position in the loop below.
        strSort = " RECH_WAREN.ORDNUNG "

        Select Case C_Gen.TypGen(pNodeTag)
            Case "VERTRAG"
                strSort = " VERTRAG_WAREN.ORDNUNG "
            Case "AUFTRAG"
                strSort = " AUFTRAG_WAREN.ORDNUNG "
            Case Else
        End Select

        'Arraylists for results
        alColObligator = New ArrayList
        ' Both lists run parallel to pAlId and to the selected columns: entry i says whether
        ' column i is a group key and which format string applies to it.
        alColFormat = New ArrayList

        ' -1 means no quantity (id 107) or text (id 112) column was requested. The quantity/text
        ' pairing below runs only when both are present.
        ixQuantity = -1
        ixText = -1

        'Get all needed select-Strings
        For CurrentRow = 0 To pAlId.Count - 1
            ' strFormat is cleared before each GetColumn call so a column without a format does
            ' not carry over the previous column's format. Its value after the call is stored in
            ' alColFormat.
            strFormat = ""
            strColumnName = C_Gen.GetColumn(C_Gen.TypGen(pNodeTag), CInt(pAlId(CurrentRow)), False, False, strFormat)

            strSelect = C_Gen.InsertToStr(strSelect, strColumnName)
            ' pStrFrom is passed back into GetFrom on every pass, so the final FROM clause is the
            ' result of chaining all requested ids.
            pStrFrom = C_Gen.GetFrom(C_Gen.TypGen(pNodeTag), CInt(pAlId(CurrentRow)), pStrFrom)

            ' The second GetColumn call, with both flags set, decides the column's role. A
            ' non-empty result marks it as a group key, and an empty one marks it as a value to
            ' accumulate.
            alColObligator.Add(C_Gen.GetColumn(C_Gen.TypGen(pNodeTag), CInt(pAlId(CurrentRow)), True, True, "") <> "")
            alColFormat.Add(strFormat)

            Select Case pAlId(CurrentRow)
                Case 107
                    ixQuantity = CurrentRow
                Case 112
                    ixText = CurrentRow
            End Select

            ' Key columns are added to ORDER BY by their 1-based select position. For example,
            ' keys in positions 0 and 2 turn " RECH_WAREN.ORDNUNG " into " RECH_WAREN.ORDNUNG
            ' ,1,3", so keys only order rows after ORDNUNG.
            If CBool(alColObligator(alColObligator.Count - 1)) Then
                strSort = strSort & IIf(strSort = "", "", ",") & CStr(CurrentRow + 1)
            End If
        Next

        If strSelect <> "" Then
            ' The constant LEVELOFGROUP column is always last, at index alColObligator.Count,
            ' which is where each emitted row's level is written.
            strSelect = strSelect & ",CAST(0 as int) AS LEVELOFGROUP"

            Dim strSql As String = "SELECT " & strSelect & _
                " FROM " & pStrFrom & IIf(pStrWhere = "", "", " WHERE " & pStrWhere) & _
                IIf(strSort = "", "", " ORDER BY " & strSort)

            dt = New DataTable
            ' dt receives the output rows. orgdt only copies its column layout and serves as
            ' accumulator storage.
            orgdt = New DataTable

            With C_Data.Table(strSql)
                For index = 0 To .Columns.Count - 1
                    dt.Columns.Add("Col" & CStr(index), .Columns(index).DataType)
                    orgdt.Columns.Add("Col" & CStr(index), .Columns(index).DataType)
                Next

                ' orgdt gets pNumberOfGroups + 2 rows. Row 0 collects collapsed detail rows when
                ' grouping, rows 1 to pNumberOfGroups hold one subtotal per level, and the last
                ' row holds the grand total. With pNumberOfGroups = 2 that is rows 0 to 3.
                For index = 0 To pNumberOfGroups + 1
                    orgdt.Rows.Add(orgdt.NewRow)
                Next

                For CountRow = 0 To .Rows.Count - 1
                    ' group_index is reset for each source row. It keeps the position of the first
                    ' key column whose value differs from the next row, or -1 if none differs.
                    group_index = -1
                    For CurrentRow = 0 To alColObligator.Count - 1
                        If CBool(alColObligator(CurrentRow)) = False Then
                            ' DBNull values are skipped, so they neither add to nor reset any
                            ' accumulator. Each non-null value is added to all accumulator rows at
                            ' once, starting at row 0 only when grouping. The detail, every level
                            ' and the grand total therefore grow together and are emptied only
                            ' when their row is written.
                            If Not IsDBNull(.Rows(CountRow)(CurrentRow)) Then
                                '#############################################################################################
                                For dr_index = IIf(pGrouping = True, 0, 1) To orgdt.Rows.Count - 1 Step +1
                                    ' An accumulator that is still DBNull takes the value
                                    ' directly. Otherwise the value is added with +, and a column
                                    ' with a format string first goes through c_format.to_string.
                                    If IsDBNull(orgdt.Rows(dr_index)(CurrentRow)) Then

                                        If CStr(alColFormat(CurrentRow)) = "" Then
                                            orgdt.Rows(dr_index)(CurrentRow) = .Rows(CountRow)(CurrentRow)
                                        Else
                                            orgdt.Rows(dr_index)(CurrentRow) = CalbeTra.c_format.to_string(.Rows(CountRow)(CurrentRow), CStr(alColFormat(CurrentRow)))
                                        End If
                                    Else
                                        If CStr(alColFormat(CurrentRow)) = "" Then
                                            orgdt.Rows(dr_index)(CurrentRow) = orgdt.Rows(dr_index)(CurrentRow) + .Rows(CountRow)(CurrentRow)
                                        Else
                                            orgdt.Rows(dr_index)(CurrentRow) = orgdt.Rows(dr_index)(CurrentRow) + CalbeTra.c_format.to_string(.Rows(CountRow)(CurrentRow), CStr(alColFormat(CurrentRow)))
                                        End If
                                    End If

                                    ' Per accumulator row, the texts seen alongside the quantity
                                    ' are collected. The first is stored, and a text differing
                                    ' from the collected string is appended after a comma, so "A"
                                    ' then "B" gives "A,B". That comma later signals a summed
                                    ' quantity of mixed texts.
                                    If CurrentRow = ixQuantity AndAlso ixText <> -1 Then
                                        If IsDBNull(orgdt.Rows(dr_index)(ixText)) Then
                                            'Category was dbnull im Arraylist und Datatable wird auf -1 aufgezaehlt (kann man auch pruefen)
                                            orgdt.Rows(dr_index)(ixText) = .Rows(CountRow)(ixText).ToString
                                        ElseIf Not orgdt.Rows(dr_index)(ixText) = .Rows(CountRow)(ixText).ToString Then
                                            orgdt.Rows(dr_index)(ixText) = orgdt.Rows(dr_index)(ixText) & "," & .Rows(CountRow)(ixText).ToString
                                        End If
                                    End If
                                Next
                                '############################################################################################
                            Else
                            End If
                        Else
                            '********************************************************************************
                            If group_index = -1 Then
                                ' The last source row always counts as a change at the first key
                                ' column, which also keeps the CountRow + 1 lookups below from
                                ' running past the end. A switch between DBNull and a value counts
                                ' as a change, but two DBNulls do not.
                                If CountRow = .Rows.Count - 1 Then
                                    'first level (level 0) und die letzte zeile
                                    group_index = CurrentRow
                                ElseIf Not IsDBNull(.Rows(CountRow)(CurrentRow)) And IsDBNull(.Rows(CountRow + 1)(CurrentRow)) Then
                                    'first level (level 0) oder echter wechsel bei beiden null dbnull -> < NULL > ist auch ein wechsel ?!
                                    group_index = CurrentRow
                                ElseIf IsDBNull(.Rows(CountRow)(CurrentRow)) And Not IsDBNull(.Rows(CountRow + 1)(CurrentRow)) Then
                                    'first level (level 0) echter wechsel bei beiden null dbnull -> < NULL > ist auch ein wechsel ?!
                                    group_index = CurrentRow
                                ElseIf Not IsDBNull(.Rows(CountRow)(CurrentRow)) AndAlso _
                                    Not IsDBNull(.Rows(CountRow + 1)(CurrentRow)) AndAlso _
                                    .Rows(CountRow)(CurrentRow) <> .Rows(CountRow + 1)(CurrentRow) Then
                                    group_index = CurrentRow
                                Else
                                End If
                            End If
                            '********************************************************************************
                        End If
                    Next
                    '********************************************************************************
                    If pGrouping = True AndAlso group_index < 0 Then Continue For
                    '********************************************************************************

                    dr = dt.NewRow
                    ' When grouping, only rows that close a group get here, and rows skipped above
                    ' leave their values in orgdt. Key columns come from the current source row.
                    ' Value columns take the row 0 accumulator, which is then cleared for the next
                    ' detail group.
                    For CurrentRow = 0 To alColObligator.Count - 1
                        If Not pGrouping OrElse CBool(alColObligator(CurrentRow)) = True Then
                            dr(CurrentRow) = .Rows(CountRow)(CurrentRow)
                        Else
                            dr(CurrentRow) = orgdt.Rows(0)(CurrentRow)
                            orgdt.Rows(0)(CurrentRow) = DBNull.Value
                        End If

                        ' Formatting applies only to non-null values that have a format string,
                        ' the same check used for subtotal and total rows.
                        If Not IsDBNull(dr(CurrentRow)) AndAlso CStr(alColFormat(CurrentRow)) <> "" Then dr(CurrentRow) = CalbeTra.c_format.to_string(dr(CurrentRow), CStr(alColFormat(CurrentRow)))
                    Next

                    '#############################################################################################
                    dr(alColObligator.Count) = 0
                    ' Level 0 marks this as a detail row.
                    dt.Rows.Add(dr)
                    '#############################################################################################

                    If group_index > -1 AndAlso group_index <= pNumberOfGroups Then
                        ' Subtotals run from the deepest level outwards, closing levels
                        ' pNumberOfGroups down to group_index + 1. With pNumberOfGroups = 2, a
                        ' change in key column 0 writes level 2 then level 1, and a change in
                        ' column 1 writes only level 2. A change at column 2 gives an empty loop,
                        ' and one beyond that skips this block.
                        For groups_index = pNumberOfGroups - 1 To group_index Step -1
                            dr = dt.NewRow

                            For CurrentRow = 0 To alColObligator.Count - 1
                                If CBool(alColObligator(CurrentRow)) = True Then
                                    ' A subtotal row keeps only the key columns up to its own
                                    ' position, so deeper key columns stay DBNull.
                                    If CurrentRow <= groups_index Then
                                        dr(CurrentRow) = .Rows(CountRow)(CurrentRow)
                                    End If
                                Else
                                    'von oben nach unten und das letzte Level auslassen da es schon ausgegeben wurde
                                    dr(CurrentRow) = orgdt.Rows(groups_index + 1)(CurrentRow)
                                    ' Clearing right after reading makes that level's next
                                    ' subtotal start again from DBNull.
                                    orgdt.Rows(groups_index + 1)(CurrentRow) = DBNull.Value
                                End If

                                If Not IsDBNull(dr(CurrentRow)) AndAlso CStr(alColFormat(CurrentRow)) <> "" Then
                                    dr(CurrentRow) = CalbeTra.c_format.to_string(dr(CurrentRow), CStr(alColFormat(CurrentRow)))
                                End If
                                'kaufkategorien zuende machen wobei text unberuehrt bleibt
                                If CurrentRow = ixQuantity AndAlso ixText <> -1 Then
                                    ' A comma means the summed quantity mixes different texts, so
                                    ' the quantity is left empty. Otherwise the single text goes
                                    ' into the row. The collector is reset in both cases.
                                    If InStr(orgdt.Rows(groups_index + 1)(ixText).ToString, ",") Then
                                        dr(CurrentRow) = DBNull.Value
                                        orgdt.Rows(groups_index + 1)(ixText) = DBNull.Value
                                    Else
                                        dr(ixText) = orgdt.Rows(groups_index + 1)(ixText).ToString
                                        orgdt.Rows(groups_index + 1)(ixText) = DBNull.Value
                                    End If
                                End If
                            Next

                            ' Subtotal rows carry levels 1 to pNumberOfGroups, one above the loop
                            ' variable.
                            dr(alColObligator.Count) = groups_index + 1
                            dt.Rows.Add(dr)
                        Next

                    End If
                    '#############################################################################################

                Next
                ' The grand-total row is written only when at least one row was emitted. Key
                ' columns stay DBNull and value columns come from the last accumulator row. Mixed
                ' texts empty its quantity, the same way as in subtotals.
                If dt.Rows.Count <> 0 Then
                    dr = dt.NewRow
                    For index = 0 To alColObligator.Count - 1
                        If Not CBool(alColObligator(index)) = True Then
                            dr(index) = orgdt.Rows(pNumberOfGroups + 1)(index)
                            orgdt.Rows(pNumberOfGroups + 1)(index) = DBNull.Value
                        End If

                        If Not IsDBNull(dr(index)) AndAlso CStr(alColFormat(index)) <> "" Then
                            dr(index) = CalbeTra.c_format.to_string(dr(index), CStr(alColFormat(index)))
                        End If

                        If index = ixQuantity AndAlso ixText <> -1 Then
                            If InStr(orgdt.Rows(pNumberOfGroups + 1)(ixText).ToString, ",") Then
                                dr(index) = DBNull.Value
                            Else
                                dr(ixText) = orgdt.Rows(pNumberOfGroups + 1)(ixText).ToString
                            End If
                        End If


                    Next
                    ' -1 marks the grand-total row.
                    dr(alColObligator.Count) = -1

                    dt.Rows.Add(dr)
                End If

                ' The result is assigned only in this branch, so an empty column list leaves the
                ' function returning Nothing.
                GenWarenDt = dt
            End With
        End If

    End Function
#End Region

End Class

'<comment>
'''Based on the parameters delivered <see cref="pNodeTag"/> which indicates the presence 
'''this function generates a datatable
'''</comment>
