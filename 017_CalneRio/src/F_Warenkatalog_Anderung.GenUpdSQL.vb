' Builds the list of SQL statements that apply a bulk edit to a set of catalogue articles and
' their unit prices. Each unlocked field in arlFields becomes a "column = value" fragment whose
' format depends on its control type. Fragments for WARENKATALOG columns are joined into one
' UPDATE, while price fields and the net/gross switch add separate statements for
' WARENKATALOG_PREISE. Every statement works on the temporary table #TMP_IDS, which the first
' statement fills from SelIDs and the last one drops, so the caller must run them in list order on
' one connection.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo

Partial Public Class F_Warenkatalog_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Function GenUpdSQL() As ArrayList
        ' A price still in its cell editor (a bar item takes no focus from the grid) is posted to its row first.
        abgvEinhPreise.CloseEditor()
        Dim FromWhere, ACL As String
        FromWhere = "" : ACL = ""
        ' After this call FromWhere supplies the FROM clause of the main UPDATE, which is then
        ' joined to #TMP_IDS.
        MidetorNGgen.C_Selection.MainFromWhere("WARENKATALOG", FromWhere, ACL, C_SharedData.ID_ACL)
        Dim SQL As String

        SQL = ""
        Dim SQLPreise As New ArrayList
        ' Element (0) of each entry is the editor control, (2) the target column or price key, and
        ' (3) the key looked up in arlUnlockFileds; entries whose key is not there are skipped.
        For i = 0 To arlFields.Count - 1
            If arlUnlockFileds.IndexOf(arlFields(i)(3)) <> -1 Then
                Dim s As String = ""

                Select Case arlFields(i)(0).GetType.FullName
                    Case "ObraBex.ucText", "ObraBex.ucRTF"
                        ' An empty text becomes NULL; anything else is quoted with its quotes
                        ' doubled, so it's is written as 'it''s'.
                        s = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString = "", "NULL", "'" & arlFields(i)(0).Value.Replace("'", "''") & "'")
                    Case "ObraBex.ucHelp"
                        ' ValueID goes in unquoted, so it must already be a valid SQL literal; an
                        ' empty one becomes NULL.
                        s = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).ValueID.ToString = "", "NULL", arlFields(i)(0).ValueID)
                    Case "ObraBex.ucDate"
                        Dim str As Object = arlFields(i)(2) & " = "
                        Dim IsNull As Boolean = arlFields(i)(0).Value.ToString = ""
                        Dim IsNullValue As String = "NULL"
                        ' The conversion runs before the empty test, so it is also called for
                        ' empty dates, but its result is used only when the value is not empty.
                        Dim SQLValue = CalbeTra.c_format.TransDate_toSQL(arlFields(i)(0).Value)
                        s = str & IIf(IsNull, IsNullValue, SQLValue)
                    Case "ObraBex.ucCheckbox"
                        s = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).ValueChecked, 1, 0)
                    Case "ObraBex.ucNumber"
                        ' The decimal comma becomes a dot so that SQL can read the number, e.g.
                        ' 12,5 is written as 12.5.
                        s = arlFields(i)(2) & " = " & IIf(arlFields(i)(0).Value.ToString = "", "NULL", CStr(Replace(arlFields(i)(0).Value, ",", ".")))
                    Case "DevExpress.XtraEditors.Controls.CheckedListBoxItem"
                        ' Here s is the item's ID alone, with no column name, and it reaches the
                        ' main UPDATE only if element (2) starts with WARENKATALOG.
                        s = arlFields(i)(0).value.ID
                    Case "DevExpress.XtraEditors.ColorPickEdit"
                        Dim ceDetail As DevExpress.XtraEditors.ColorPickEdit = arlFields(i)(0)
                        s = arlFields(i)(2) & " = " & If(ceDetail.Color.IsEmpty, "NULL", "'" + ColorToHEX(ceDetail.Color) + "'")
                        ceDetail = Nothing
                    Case "DevExpress.XtraEditors.RadioGroup"
                        ' The flag comes from rgNettoBrutto, not from the field's own control:
                        ' index 0 writes 1 and any other index writes 0. The statement added below
                        ' converts the stored prices of the selected articles to the chosen side.
                        s = arlFields(i)(2) & " = " & IIf(rgNettoBrutto.SelectedIndex = 0, "1", "0")

                        If rgNettoBrutto.SelectedIndex = 0 Then
                            ' Net mode divides each gross price by (PROZENT + 100) / 100 and
                            ' clears the gross column; with a decimal rate of 19, a gross 119
                            ' becomes net 100. If there is no tax row the rate counts as 0, and a
                            ' NULL gross price leaves the net price as it was.
                            SQLPreise.Add("UPDATE WARENKATALOG_PREISE SET PREIS_EINH_EINKAUF_NETTO  = ISNULL(PREIS_EINH_EINKAUF_BRUTTO/((ISNULL(T_MWST.PROZENT,0) + 100) / 100),PREIS_EINH_EINKAUF_NETTO)," _
                                         & "PREIS_EINH_EINKAUF_BRUTTO = NULL," _
                                         & "PREIS_EINH_VERKAUF_NETTO  = ISNULL(PREIS_EINH_VERKAUF_BRUTTO/((ISNULL(T_MWST.PROZENT,0) + 100) / 100),PREIS_EINH_VERKAUF_NETTO)," _
                                         & "PREIS_EINH_VERKAUF_BRUTTO = NULL " _
                                         & "FROM WARENKATALOG LEFT JOIN T_MWST ON T_MWST.ID = ID_T_MWST " _
                                         & "INNER JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID " _
                                         & "WHERE WARENKATALOG.ID IN (SELECT ID FROM #TMP_IDS)")
                        Else
                            ' Gross mode mirrors net mode: net prices are multiplied by the same
                            ' factor, so net 100 at a rate of 7 becomes gross 107, and the net
                            ' columns are cleared.
                            SQLPreise.Add("UPDATE WARENKATALOG_PREISE SET PREIS_EINH_EINKAUF_NETTO  = NULL,PREIS_EINH_EINKAUF_BRUTTO = ISNULL(PREIS_EINH_EINKAUF_NETTO * ((ISNULL(T_MWST.PROZENT,0) + 100) / 100),PREIS_EINH_EINKAUF_BRUTTO),PREIS_EINH_VERKAUF_NETTO  = NULL,PREIS_EINH_VERKAUF_BRUTTO = ISNULL(PREIS_EINH_VERKAUF_NETTO * ((ISNULL(T_MWST.PROZENT,0) + 100) / 100),PREIS_EINH_VERKAUF_BRUTTO) FROM WARENKATALOG LEFT JOIN T_MWST ON T_MWST.ID = ID_T_MWST INNER JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID WHERE WARENKATALOG.ID IN (SELECT ID FROM #TMP_IDS)")
                        End If
                    ' A price entry's element (2) is a letter plus a price category ID, e.g. E5
                    ' for the purchase price or V5 for the sale price of category 5. Only a grid
                    ' row with that ID adds a statement.
                    Case "System.String"
                        For iRow As Integer = 0 To abgvEinhPreise.RowCount - 1
                            Dim SelID As Integer = CInt(Mid(arlFields(i)(2), 2))

                            If abgvEinhPreise.GetRowCellValue(iRow, "ID") = SelID Then
                                Select Case Mid(arlFields(i)(2), 1, 1)
                                    Case "E"
                                        ' {0} is the expression for net articles and {1} for gross
                                        ' ones; WARENKATALOG.IST_NETTO picks one per article and
                                        ' the other column is set to NULL. The UPDATE changes
                                        ' existing price rows of the category, and the INSERT adds
                                        ' rows for selected articles that have none.
                                        Dim sqlHelp As String = "UPDATE WARENKATALOG_PREISE SET PREIS_EINH_EINKAUF_NETTO  = CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN {0} ELSE NULL END,PREIS_EINH_EINKAUF_BRUTTO = CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN NULL ELSE {1} END FROM WARENKATALOG INNER JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID AND WARENKATALOG_PREISE.ID_T_KAT_PREISE = " _
                                                      & SelID & " WHERE WARENKATALOG.ID IN (SELECT ID FROM #TMP_IDS)" _
                                                      & vbCrLf _
                                                      & "INSERT INTO WARENKATALOG_PREISE (ID_WARENKATALOG,ID_T_KAT_PREISE,PREIS_EINH_EINKAUF_NETTO,PREIS_EINH_EINKAUF_BRUTTO) SELECT WARENKATALOG.ID," & SelID & ",CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN {0} ELSE NULL END,CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN NULL ELSE {1} END FROM WARENKATALOG LEFT JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID AND WARENKATALOG_PREISE.ID_T_KAT_PREISE = " _
                                                      & SelID & " WHERE WARENKATALOG_PREISE.ID IS NULL AND WARENKATALOG.ID IN (SELECT ID FROM #TMP_IDS)"
                                        ' Percentage, then absolute amount, then fixed value: the
                                        ' first non-empty grid column is used and the rest are
                                        ' ignored.
                                        If abgvEinhPreise.GetRowCellValue(iRow, "EINKAUF_PERC").ToString <> "" Then
                                            Dim Prozent As Decimal = abgvEinhPreise.GetRowCellValue(iRow, "EINKAUF_PERC")
                                            ' A percentage scales the current price; -5 gives
                                            ' ISNULL(price,0)*(1-CAST(5 AS DECIMAL(10,2))/100),
                                            ' which is a factor of 0.95.
                                            sqlHelp = String.Format(sqlHelp _
                                                                        , "ISNULL(PREIS_EINH_EINKAUF_NETTO,0)*(1" & IIf(Prozent < 0, "-", "+") & "CAST(" & Math.Abs(Prozent).ToString.Replace(",", ".") & " AS DECIMAL(10,2))/100)" _
                                                                        , "ISNULL(PREIS_EINH_EINKAUF_BRUTTO,0)*(1" & IIf(Prozent < 0, "-", "+") & "CAST(" & Math.Abs(Prozent).ToString.Replace(",", ".") & " AS DECIMAL(10,2))/100)")
                                        ElseIf abgvEinhPreise.GetRowCellValue(iRow, "EINKAUF_ABSL").ToString <> "" Then
                                            Dim Wert As Decimal = abgvEinhPreise.GetRowCellValue(iRow, "EINKAUF_ABSL")
                                            ' A negative amount already carries its minus sign, so
                                            ' -3 gives ISNULL(price,0)-3, while 3 gives
                                            ' ISNULL(price,0)+3.
                                            sqlHelp = String.Format(sqlHelp, "ISNULL(PREIS_EINH_EINKAUF_NETTO,0)" & IIf(Wert < 0, "", "+") & Wert.ToString.Replace(",", ".") _
                                                                                , "ISNULL(PREIS_EINH_EINKAUF_BRUTTO,0)" & IIf(Wert < 0, "", "+") & Wert.ToString.Replace(",", "."))
                                        ElseIf abgvEinhPreise.GetRowCellValue(iRow, "EINKAUF_WERT").ToString <> "" Then
                                            Dim Wert As Decimal = abgvEinhPreise.GetRowCellValue(iRow, "EINKAUF_WERT")
                                            sqlHelp = String.Format(sqlHelp, Wert.ToString.Replace(",", "."), Wert.ToString.Replace(",", "."))
                                        Else
                                            ' With all three columns empty, both price columns of
                                            ' the category are cleared. The template is replaced,
                                            ' so no rows are inserted.
                                            sqlHelp = "UPDATE WARENKATALOG_PREISE SET PREIS_EINH_EINKAUF_NETTO  = NULL,PREIS_EINH_EINKAUF_BRUTTO = NULL FROM WARENKATALOG INNER JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID AND WARENKATALOG_PREISE.ID_T_KAT_PREISE = " & SelID & " WHERE WARENKATALOG.ID IN (SELECT ID FROM #TMP_IDS)"
                                        End If
                                        SQLPreise.Add(sqlHelp)
                                    Case "V"
                                        Dim sqlHelp As String = "UPDATE WARENKATALOG_PREISE SET PREIS_EINH_VERKAUF_NETTO  = CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN {0} ELSE NULL END,PREIS_EINH_VERKAUF_BRUTTO = CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN NULL ELSE {1} END FROM WARENKATALOG INNER JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID AND WARENKATALOG_PREISE.ID_T_KAT_PREISE = " _
                                                      & SelID & " WHERE WARENKATALOG.ID IN (SELECT ID FROM #TMP_IDS)" _
                                                      & vbCrLf _
                                                      & "INSERT INTO WARENKATALOG_PREISE (ID_WARENKATALOG,ID_T_KAT_PREISE,PREIS_EINH_VERKAUF_NETTO,PREIS_EINH_VERKAUF_BRUTTO) SELECT WARENKATALOG.ID," & SelID & ",CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN {0} ELSE NULL END,CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN NULL ELSE {1} END FROM WARENKATALOG LEFT JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID AND WARENKATALOG_PREISE.ID_T_KAT_PREISE = " _
                                                      & SelID & " WHERE WARENKATALOG_PREISE.ID IS NULL AND WARENKATALOG.ID IN (SELECT ID FROM #TMP_IDS)"
                                        If abgvEinhPreise.GetRowCellValue(iRow, "VERKAUF_PERC").ToString <> "" Then
                                            Dim Prozent As Decimal = abgvEinhPreise.GetRowCellValue(iRow, "VERKAUF_PERC")
                                            sqlHelp = String.Format(sqlHelp _
                                                                        , "ISNULL(PREIS_EINH_VERKAUF_NETTO,0)*(1" & IIf(Prozent < 0, "-", "+") & "CAST(" & Math.Abs(Prozent).ToString.Replace(",", ".") & " AS DECIMAL(10,2))/100)" _
                                                                        , "ISNULL(PREIS_EINH_VERKAUF_BRUTTO,0)*(1" & IIf(Prozent < 0, "-", "+") & "CAST(" & Math.Abs(Prozent).ToString.Replace(",", ".") & " AS DECIMAL(10,2))/100)")
                                        ElseIf abgvEinhPreise.GetRowCellValue(iRow, "VERKAUF_ABSL").ToString <> "" Then
                                            Dim Wert As Decimal = abgvEinhPreise.GetRowCellValue(iRow, "VERKAUF_ABSL")
                                            sqlHelp = String.Format(sqlHelp, "ISNULL(PREIS_EINH_VERKAUF_NETTO,0)" & IIf(Wert < 0, "", "+") & Wert.ToString.Replace(",", ".") _
                                                                                , "ISNULL(PREIS_EINH_VERKAUF_BRUTTO,0)" & IIf(Wert < 0, "", "+") & Wert.ToString.Replace(",", "."))
                                        ElseIf abgvEinhPreise.GetRowCellValue(iRow, "VERKAUF_WERT").ToString <> "" Then
                                            Dim Wert As Decimal = abgvEinhPreise.GetRowCellValue(iRow, "VERKAUF_WERT")
                                            sqlHelp = String.Format(sqlHelp, Wert.ToString.Replace(",", "."), Wert.ToString.Replace(",", "."))
                                        Else
                                            sqlHelp = "UPDATE WARENKATALOG_PREISE SET PREIS_EINH_VERKAUF_NETTO  = NULL,PREIS_EINH_VERKAUF_BRUTTO = NULL FROM WARENKATALOG INNER JOIN WARENKATALOG_PREISE ON WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID AND WARENKATALOG_PREISE.ID_T_KAT_PREISE = " & SelID & " WHERE WARENKATALOG.ID IN (SELECT ID FROM #TMP_IDS)"
                                        End If
                                        SQLPreise.Add(sqlHelp)
                                End Select

                            End If
                        Next
                    Case Else
                        ' An unknown control type only shows a message; s stays empty, so the
                        ' field adds nothing.
                        MsgBox("ERROR")
                End Select
                If arlFields(i)(2).ToString.StartsWith("WARENKATALOG.") Then
                    ' The leading comma is needed because each fragment follows DATUM_ANDERUNG =
                    ' GETDATE() in the SET list.
                    SQL = SQL & IIf(s = "", "", "," & s)
                End If
            End If
        Next
        Dim Sqls As New ArrayList
        If (SQL <> "" Or SQLPreise.Count <> 0) Then
            ' The UPDATE stamps the changing user and date even when only price statements follow.
            ' A # temp table exists only in the session that created it.
            Sqls.Add(" SELECT ID INTO #TMP_IDS FROM Split('" & SelIDs & "') " & vbCrLf _
                               & "UPDATE WARENKATALOG SET WARENKATALOG.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG  = GETDATE()" & SQL & vbCrLf _
                               & " FROM " & FromWhere & vbCrLf _
                               & " INNER JOIN #TMP_IDS ON #TMP_IDS.ID = WARENKATALOG.ID")
            ' Price statements run after the main UPDATE, so the IST_NETTO they read already
            ' reflects this edit.
            For i = 0 To SQLPreise.Count - 1
                Sqls.Add(SQLPreise.Item(i))
            Next
            Sqls.Add("DROP TABLE #TMP_IDS")
        End If
        Return Sqls
    End Function
End Class
