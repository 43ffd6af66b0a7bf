' Writes the edited rows of the string grid back to the database when the save button is clicked,
' choosing the target table from the country selected in rgCountry. The current grid edit is
' committed into the bound DataTable first, and only rows flagged IS_CHANGED are written. The
' groups ALL/DE/FR/GB update STRINGS directly. The two other groups first insert a missing row
' into STRINGS_II or STRINGS_I, then update it. After the loop the wait cursor closes, the grid is
' reloaded and the buttons are re-enabled.
Imports ValvaLia
Imports DorlaVex

Partial Public Class F_A_STRINGS
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	''' <summary>
	''' Saves modifications to the database with considerations for record updates based on country code and related string identifiers.
	''' </summary>
	Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

		'Daten sichern
		gvString.CloseEditor()
		' CloseEditor and UpdateCurrentRow push the value still in an open cell editor into the
		' focused row; without them the last typed edit would be missing from dt and would not be
		' saved.
		gvString.UpdateCurrentRow()
		' The grid's DataSource is read back as a DataTable, so the loops below see the same rows,
		' including their IS_CHANGED flags and join columns, that the grid was bound to.
		Dim dt As DataTable = gcString.DataSource

		' The wait cursor stays up across every SQL statement of the loop below and is closed only
		' after the Select Case finishes.
		WaitCursor.Show(Me)

		' EditValue is matched against fixed country codes; a value outside all three groups
		' writes nothing, but the refresh and button re-enable at the end still run.
		Select Case rgCountry.EditValue
			' These codes share the base table STRINGS, whose row is assumed to exist, so a plain
			' UPDATE by ID is enough with no insert step.
			Case "ALL", "DE", "FR", "GB"
				' Each Case declares its own RowCount, so the three loops do not share a counter.
				Dim RowCount As Integer = 0
				' Rows are walked by index up to dt.Rows.Count; an empty table simply skips the
				' loop.
				While RowCount < dt.Rows.Count
					' Only rows whose IS_CHANGED value converts to True are written; unchanged
					' rows cost no database call.
					If dt.Rows(RowCount)("IS_CHANGED") Then
						' Each column follows one rule: an empty value (including DBNull, whose
						' ToString is empty) is written as NULL, and any other value becomes an
						' N'...' literal with single quotes doubled. For example, O'Neil becomes
						' N'O''Neil'. The WHERE clause appends the row's ID unquoted.
						C_Data.ExecuteSQL("UPDATE STRINGS SET " &
										  "STRING_CUST_DE =" & IIf(dt.Rows(RowCount)("STRING_CUST_DE").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_DE").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_DE =" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_DE").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_DE").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_DE =" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_DE").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_DE").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_GB =" & IIf(dt.Rows(RowCount)("STRING_FIX_GB").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_GB").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_GB=" & IIf(dt.Rows(RowCount)("STRING_CUST_GB").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_GB").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_GB=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_GB").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_GB").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_GB=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_GB").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_GB").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_FR=" & IIf(dt.Rows(RowCount)("STRING_FIX_FR").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_FR").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_FR=" & IIf(dt.Rows(RowCount)("STRING_CUST_FR").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_FR").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_FR=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_FR").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_FR").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_FR=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_FR").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_FR").ToString, "'", "''") & "'") & "," &
										  "KOMMENT=" & IIf(dt.Rows(RowCount)("KOMMENT").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("KOMMENT").ToString, "'", "''") & "'") & " WHERE ID = " & dt.Rows(RowCount)("ID"))
					End If
					' The counter is advanced outside the IS_CHANGED check so unchanged rows are
					' stepped over too.
					RowCount += 1
				End While
			' These six codes are stored in the side table STRINGS_II, keyed by the same ID as
			' STRINGS, which may not yet hold a row for a given string.
			Case "NL", "IT", "PL", "CZ", "SK", "RO"
				' Same index-walk pattern as the first group, over the same dt.
				Dim RowCount As Integer = 0
				' Loop ends when RowCount reaches the row count.
				While RowCount < dt.Rows.Count
					' Unchanged rows neither get a STRINGS_II row created nor updated.
					If dt.Rows(RowCount)("IS_CHANGED") Then
						' ID_STRINGS_II comes from the grid's data; when no STRINGS_II row exists
						' it is DBNull, whose ToString is empty. It then differs from ID, which
						' marks the row as needing an insert. Both sides are compared as strings.
						If dt.Rows(RowCount)("ID").ToString <> dt.Rows(RowCount)("ID_STRINGS_II").ToString Then
							' The single placeholder {0} is reused six times, so every
							' STRING_FIX_* column of the new row is seeded with the escaped
							' STRING_FIX_DE text. Example: ID 42 with text A'B yields VALUES
							' (42,42,'A''B',...) repeated for all six languages.
							C_Data.ExecuteSQL(String.Format("INSERT INTO STRINGS_II (ID,ID_STRINGS,STRING_FIX_NL,STRING_FIX_IT,STRING_FIX_PL,STRING_FIX_CZ, STRING_FIX_SK,STRING_FIX_RO) VALUES (" & dt.Rows(RowCount)("ID") & "," & dt.Rows(RowCount)("ID") & ",'{0}','{0}','{0}','{0}','{0}','{0}')", Replace(dt.Rows(RowCount)("STRING_FIX_DE").ToString, "'", "''")))
						End If

						' The UPDATE must follow the insert, because an UPDATE by ID on a missing
						' row changes nothing. It then overwrites the seeded FIX columns with the
						' grid values, so an empty grid cell turns the seeded German text into
						' NULL. KOMMENT is written to STRINGS_II here, not to STRINGS.
						C_Data.ExecuteSQL("UPDATE STRINGS_II SET " &
										  "STRING_FIX_NL=" & IIf(dt.Rows(RowCount)("STRING_FIX_NL").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_NL").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_NL=" & IIf(dt.Rows(RowCount)("STRING_CUST_NL").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_NL").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_NL=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_NL").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_NL").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_NL=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_NL").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_NL").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_IT=" & IIf(dt.Rows(RowCount)("STRING_FIX_IT").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_IT").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_IT=" & IIf(dt.Rows(RowCount)("STRING_CUST_IT").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_IT").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_IT=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_IT").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_IT").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_IT=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_IT").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_IT").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_PL=" & IIf(dt.Rows(RowCount)("STRING_FIX_PL").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_PL").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_PL=" & IIf(dt.Rows(RowCount)("STRING_CUST_PL").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_PL").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_PL=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_PL").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_PL").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_PL=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_PL").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_PL").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_CZ=" & IIf(dt.Rows(RowCount)("STRING_FIX_CZ").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_CZ").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_CZ=" & IIf(dt.Rows(RowCount)("STRING_CUST_CZ").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_CZ").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_CZ=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_CZ").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_CZ").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_CZ=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_CZ").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_CZ").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_SK=" & IIf(dt.Rows(RowCount)("STRING_FIX_SK").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_SK").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_SK=" & IIf(dt.Rows(RowCount)("STRING_CUST_SK").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_SK").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_SK=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_SK").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_SK").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_SK=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_SK").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_SK").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_RO=" & IIf(dt.Rows(RowCount)("STRING_FIX_RO").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_RO").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_RO=" & IIf(dt.Rows(RowCount)("STRING_CUST_RO").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_RO").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_RO=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_RO").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_RO").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_RO=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_RO").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_RO").ToString, "'", "''") & "'") & "," &
										  "KOMMENT=" & IIf(dt.Rows(RowCount)("KOMMENT").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("KOMMENT").ToString, "'", "''") & "'") & " WHERE ID = " & dt.Rows(RowCount)("ID"))
					End If
					' Advance to the next row whether or not this one was saved.
					RowCount += 1
				End While
			' These six codes live in STRINGS_I, handled like the STRINGS_II group but with its
			' own join column ID_STRINGS_I.
			Case "BG", "SI", "HR", "RS", "BA", "MK"
				' Fresh counter for this group's pass over dt.
				Dim RowCount As Integer = 0
				' Walks every row of the bound table once.
				While RowCount < dt.Rows.Count
					' Skip rows the user did not change.
					If dt.Rows(RowCount)("IS_CHANGED") Then
						' An empty ID_STRINGS_I (no joined row) does not equal the ID text, so the
						' insert below runs only for rows not yet present in STRINGS_I.
						If dt.Rows(RowCount)("ID").ToString <> dt.Rows(RowCount)("ID_STRINGS_I").ToString Then
							' Only STRING_FIX_BG is seeded from STRING_FIX_DE here, and the
							' literal has no N prefix; the other FIX columns of the new row are
							' left to the database and then set by the UPDATE.
							C_Data.ExecuteSQL("INSERT INTO STRINGS_I (ID,ID_STRINGS,STRING_FIX_BG) VALUES (" & dt.Rows(RowCount)("ID") & "," & dt.Rows(RowCount)("ID") & ",'" & Replace(dt.Rows(RowCount)("STRING_FIX_DE").ToString, "'", "''") & "')")
						End If
						' Sets all four column kinds (FIX, CUST, CUST_KURZ, CUST_LV) for BG, SI,
						' HR, RS, MK and BA with the same empty-to-NULL and quote-doubling rule.
						' It relies on the row created just above when one was missing.
						C_Data.ExecuteSQL("UPDATE STRINGS_I SET " &
										  "STRING_FIX_BG =" & IIf(dt.Rows(RowCount)("STRING_FIX_BG").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_BG").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_BG =" & IIf(dt.Rows(RowCount)("STRING_CUST_BG").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_BG").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_BG =" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_BG").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_BG").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_BG =" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_BG").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_BG").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_SI =" & IIf(dt.Rows(RowCount)("STRING_FIX_SI").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_SI").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_SI=" & IIf(dt.Rows(RowCount)("STRING_CUST_SI").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_SI").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_SI=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_SI").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_SI").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_SI=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_SI").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_SI").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_HR=" & IIf(dt.Rows(RowCount)("STRING_FIX_HR").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_HR").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_HR=" & IIf(dt.Rows(RowCount)("STRING_CUST_HR").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_HR").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_HR=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_HR").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_HR").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_HR=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_HR").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_HR").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_RS=" & IIf(dt.Rows(RowCount)("STRING_FIX_RS").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_RS").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_RS=" & IIf(dt.Rows(RowCount)("STRING_CUST_RS").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_RS").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_RS=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_RS").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_RS").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_RS=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_RS").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_RS").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_MK=" & IIf(dt.Rows(RowCount)("STRING_FIX_MK").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_MK").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_MK=" & IIf(dt.Rows(RowCount)("STRING_CUST_MK").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_MK").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_MK=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_MK").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_MK").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_MK=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_MK").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_MK").ToString, "'", "''") & "'") & "," &
										  "STRING_FIX_BA=" & IIf(dt.Rows(RowCount)("STRING_FIX_BA").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_FIX_BA").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_BA=" & IIf(dt.Rows(RowCount)("STRING_CUST_BA").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_BA").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_KURZ_BA=" & IIf(dt.Rows(RowCount)("STRING_CUST_KURZ_BA").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_KURZ_BA").ToString, "'", "''") & "'") & "," &
										  "STRING_CUST_LV_BA=" & IIf(dt.Rows(RowCount)("STRING_CUST_LV_BA").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("STRING_CUST_LV_BA").ToString, "'", "''") & "'") & "," &
										  "KOMMENT=" & IIf(dt.Rows(RowCount)("KOMMENT").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("KOMMENT").ToString, "'", "''") & "'") & " WHERE ID = " & dt.Rows(RowCount)("ID"))
						' For this group KOMMENT is also written to the base table STRINGS. This
						' costs a second statement per changed row and keeps the comment in both
						' STRINGS_I and STRINGS.
						C_Data.ExecuteSQL("UPDATE STRINGS SET " &
										  "KOMMENT=" & IIf(dt.Rows(RowCount)("KOMMENT").ToString = "", "NULL", "N'" & Replace(dt.Rows(RowCount)("KOMMENT").ToString, "'", "''") & "'") & " WHERE ID = " & dt.Rows(RowCount)("ID"))
					End If
					' Move on to the next row regardless of IS_CHANGED.
					RowCount += 1
				End While
		End Select

		' Reached only after every statement of the chosen group has run.
		WaitCursor.Close()
		' Only the local reference is dropped; the DataTable itself is still the grid's DataSource
		' until RefreshGrid runs.
		dt = Nothing
		' Reloads the grid after saving, so the rows and their IS_CHANGED and join values reflect
		' what was just written, including any newly inserted STRINGS_I or STRINGS_II rows.
		RefreshGrid(0)
		' Buttons are re-enabled as the last step, after the refresh.
		EnableButtons(True)

	End Sub

End Class
