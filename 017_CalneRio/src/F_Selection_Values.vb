' Shows a modal list of distinct values for one column of a generated query and returns the user's
' choice as text. Run resolves the column's SQL expression, decides whether the all-values mode
' may be offered, fills the list through RefreshData, preselects the values passed in, shows the
' dialog and reads the selection back. RefreshData queries either the column's own table (all
' values) or the filtered main query (used values), and the two bar items re-run it on click.
' bolOk is set only by the save button, and Run returns a selection only when it is set.
Imports MidetorNGrep

Public Class F_Selection_Values

    ''' <summary>
    ''' Type key passed to Run; RefreshData reuses it for the column and filter lookups.
    ''' </summary>
    Private ComboTypFill As String
    Private ColumnID As Integer
    ''' <summary>
    ''' SQL expression of the column as returned by GetColumn, parsed later for its table and column
    ''' names.
    ''' </summary>
    Private SQLFormula As String
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(CType(Me, DevExpress.XtraEditors.XtraForm))
    End Sub

    ''' <summary>
    ''' pValues is comma-separated when pMultiselect is set and a single item otherwise, and the
    ''' result uses the same format: selecting "A" and "B" returns "A,B". Closing without saving
    ''' returns "".
    ''' </summary>
    Public Function Run(pComboTypFill As String, pColumnID As Integer, pMultiselect As Boolean, pValues As String) As String
        Dim strRet As String
        Dim bolCheck As Boolean

        ' Reset so that a dialog closed without saving returns "".
        bolOk = False
        ComboTypFill = pComboTypFill
        ColumnID = pColumnID

        MidetorLocCore.C_Loc.LoadFormStrings(CType(Me, Form), True)
        Dim cb As C_FormAction = New C_FormAction(CType(Me, Form))
        cb.InitCustomActionMenu()

        Dim strColumnTyp As String = ""
        SQLFormula = MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(ComboTypFill), ColumnID, False, True, strColumnTyp)
        ' The all-values mode is enabled only when the parsed table and column really exist in the
        ' database.
        bolCheck = IsHelpTable(SQLFormula)

        bciValuesUsed.Checked = True
        bciValuesAll.Enabled = bolCheck

        If (pMultiselect) Then
            lcValues.SelectionMode = SelectionMode.MultiExtended
        Else
            lcValues.SelectionMode = SelectionMode.One
        End If

        Call RefreshData(bciValuesAll.Checked)

        LanviVo.C_Position.LoadFormDX(CType(Me, DevExpress.XtraEditors.XtraForm))
        ' Clearing the selection first means only the passed values end up selected.
        lcValues.SelectedIndex = -1

        If Not pMultiselect Then
            lcValues.SelectedItem = pValues
        Else
            Dim arrValues() As String
            ' Each part is matched exactly against the list text, and parts not in the list are
            ' ignored.
            arrValues = Split(pValues, ",")
            For i As Integer = 0 To arrValues.Length - 1
                Dim index As Integer = lcValues.Items.IndexOf(arrValues(i))

                If index >= 0 Then
                    lcValues.SetSelected(CInt(index), True)
                End If
            Next
        End If

        Call Me.ShowDialog()

        If bolOk Then
            If (pMultiselect) Then
                Dim strVal As String = ""
                For i As Integer = 0 To lcValues.SelectedItems.Count - 1
                    strVal = strVal & If(strVal = "", "", ",") & lcValues.SelectedItems(i).ToString

                Next
                strRet = strVal
            Else
                strRet = If(lcValues.SelectedItem Is Nothing, "", lcValues.SelectedItem.ToString)
            End If
        Else
            strRet = ""
        End If

        Return strRet
    End Function

    Private bolOk As Boolean = False

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        bolOk = True
        ' Closing goes through the cancel handler, so both buttons leave through the same path.
        bbiAbbrechen.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' bolAll True lists distinct non-null values of the column from its own table, sorted. False
    ''' lists distinct values within the main query's FROM and WHERE, built by MainFromWhere and
    ''' GetFrom.
    ''' </summary>
    Private Sub RefreshData(bolAll As Boolean)
        Dim SelectClause As String

        SelectClause = ""

        lcValues.Items.Clear()
        If bolAll Then
            Dim table As String = ParseSQLColumn(SQLFormula, True)
            Dim column As String = ParseSQLColumn(SQLFormula, False)
            Dim strFilterAcl As String = ""

            ' Table names containing RELTABLE map to T_RELTABLE, filtered to the types whose POS
            ' equals the first number in the name, plus an ACL filter. For example, "RELTABLE3"
            ' gives "POS = 03", which is POS 3.
            If (table.Contains("RELTABLE")) Then
                Dim pattern As String = "\d+"
                Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(table, pattern)

                If (match.Success) Then
                    Dim number As Integer = Integer.Parse(match.Value)
                    ' Prefixing "0" makes an empty ACL ID convert to 0.
                    strFilterAcl = " T_RELTABLE.ID_T_RELTABLE_TYP IN  (Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE POS = 0" & number & ")" & MidetorNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & LanviVo.C_SharedData.ID_ACL))
                End If

                table = "T_RELTABLE"
            End If

            SelectClause = "SELECT  " & column & " AS [VALUE]  FROM " & table & " WHERE " & column & " IS NOT NULL " & If(strFilterAcl = "", "", " AND " & strFilterAcl) & " GROUP BY " & column & " ORDER BY 1 "
        Else
            Dim strFilterTable As String = ""
            Dim strFilterWhere As String = ""
            Dim strSumColumnTyp As String = ""
            Dim strSumColumn As String = MidetorNGgen.C_Gen.GetColumn(MidetorNGgen.C_Gen.TypGen(ComboTypFill), ColumnID, False, True, strSumColumnTyp)
            ' Types starting with DD.MM.YYYY are formatted as text. Exactly ten characters gives a
            ' date-only value in style 104 (dd.mm.yyyy). Anything longer appends style 114 cut to
            ' eight characters (hh:mi:ss).
            If Mid(strSumColumnTyp.ToUpper, 1, 10) = "DD.MM.YYYY" Then
                If Len(strSumColumnTyp) = 10 Then
                    strSumColumn = "CONVERT(NVARCHAR(10)," & strSumColumn & ",104)"
                    strSumColumnTyp = "date"
                Else
                    strSumColumn = "CONVERT(NVARCHAR(10)," & strSumColumn & ",104) + ' ' + CONVERT(NVARCHAR(8)," & strSumColumn & ",114)"
                    strSumColumnTyp = "datetime"
                End If
            End If

            Call MidetorNGgen.C_Selection.MainFromWhere(ComboTypFill, strFilterTable, strFilterWhere, LanviVo.C_SharedData.ID_ACL)
            strFilterTable = MidetorNGgen.C_Gen.GetFrom(MidetorNGgen.C_Gen.TypGen(ComboTypFill), ColumnID, strFilterTable)
            ' Unlike the all-values branch, this query has no ORDER BY.
            SelectClause = "SELECT  " & strSumColumn & " AS [VALUE]  FROM " & strFilterTable & " WHERE " & strSumColumn & " IS NOT NULL " & If(strFilterWhere = "", "", " AND " & strFilterWhere) & " GROUP BY " & strSumColumn
        End If

        If SelectClause <> "" Then
            Dim t1 As DataTable = DorlaVex.C_Data.Table(SelectClause)
            For i As Integer = 0 To t1.Rows.Count - 1
                lcValues.Items.Add(t1.Rows(i)("VALUE").ToString)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Finds the first uppercase TABLE.COLUMN pair and returns one side. For example,
    ''' "ISNULL(T_ART.NAME,'')" gives T_ART or NAME. The column part allows no digits, and lowercase
    ''' text does not match, giving "".
    ''' </summary>
    Private Function ParseSQLColumn(ByVal input As String, bolTable As Boolean) As String
        Dim pattern As String = "\b([A-Z0-9_]+)\.[A-Z_]+\b"
        Dim match As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(input, pattern)

        If match.Success Then
            If (bolTable) Then
                Return match.Groups(1).Value
            Else
                Return match.Value.Substring(match.Groups(1).Value.Length + 1)
            End If
        Else
            Return "" ' Falls keine Übereinstimmung vorhanden ist
        End If
    End Function

    ''' <summary>
    ''' Only ADR, USERS, ACL, names containing RELTABLE and names starting with T_ qualify, and then
    ''' only if CheckSQLTables confirms them.
    ''' </summary>
    Private Function IsHelpTable(ByVal input As String) As Boolean
        Dim strTable As String = ParseSQLColumn(input, True)
        Dim strColumn As String = ParseSQLColumn(input, False)

        If strTable = "" Or strColumn = "" Then
            Return False
        End If

        If (strTable = "ADR" OrElse strTable = "USERS" OrElse strTable = "ACL") Then
            Return CheckSQLTables(strTable, strColumn)
        End If

        If (strTable.Contains("RELTABLE")) Then
            strTable = "T_RELTABLE"
            Return CheckSQLTables(strTable, strColumn)
        End If

        If (strTable.StartsWith("T_")) Then
            Return CheckSQLTables(strTable, strColumn)
        Else
            Return False
        End If
    End Function

    Private Function CheckSQLTables(pTable As String, pColumn As String) As Boolean
        Dim strSQL As String
        Dim T1 As DataTable

        ' OBJECT_ID with type 'U' is NULL unless a user table of that name exists, and NULL reads
        ' back as an empty string.
        strSQL = "select OBJECT_ID('" & pTable & "', 'U')"
        T1 = DorlaVex.C_Data.Table(strSQL)
        If T1.Rows.Count > 0 Then
            If T1.Rows(0).Item(0).ToString = "" Then
                Return False
            End If
        Else
            Return False
        End If

        T1 = Nothing
        ' The second check requires the column to exist in that table.
        strSQL = "SELECT 1 FROM sys.columns  WHERE Name = N'" & pColumn & "' AND Object_ID = Object_ID(N'" & pTable & "')"
        T1 = DorlaVex.C_Data.Table(strSQL)
        If T1.Rows.Count = 0 Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Both mode items share this handler and reload the list for whichever mode is checked.
    ''' </summary>
    Private Sub bciValues_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciValuesUsed.ItemClick, bciValuesAll.ItemClick
        Call RefreshData(bciValuesAll.Checked)
    End Sub

    Private Sub lcValues_DoubleClick(sender As Object, e As EventArgs) Handles lcValues.DoubleClick
        ' Double-clicking an item acts like saving, but only when an item is selected.
        If (Not lcValues.SelectedItem Is Nothing) Then
            bbiSpeichern.PerformClick()
        End If
    End Sub

End Class
