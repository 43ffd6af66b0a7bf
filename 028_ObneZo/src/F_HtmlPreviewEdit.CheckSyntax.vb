' Lets the user change the type of the focused preview section and checks a section's custom SQL
' text. EditSelectedSection rewrites the row's TYPE, clears whichever of COLUMN_IDS or SQL_COMMAND
' the new type does not use, and refreshes the field list and SQL editor to match. CheckSyntax
' runs the SQL inside a transaction that is rolled back afterwards and accepts it only if the
' result has a SECTION_TYPE column.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports LanviVo.C_Comm
Imports LanviVo.C_MssgBox
Imports DorlaVex.C_Data
Imports JaldeRio.GenDataPreview

Partial Public Class F_HtmlPreviewEdit
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	Private Sub EditSelectedSection()
		' Editing is only allowed while the save button is enabled; otherwise the method returns
		' silently.
		If Not bbiSpeichern.Enabled Then Exit Sub

		Dim row = CType(gvSections.GetDataRow(gvSections.FocusedRowHandle), DataRow)
		If row Is Nothing Then Exit Sub

		' Show type selection dialog
		Dim cboType As New DevExpress.XtraEditors.ImageComboBoxEdit()
		cboType.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Field", PreviewSectionType.Field.ToString(), -1))
		cboType.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Card (List)", PreviewSectionType.CardList.ToString(), -1))
		cboType.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("List", PreviewSectionType.List.ToString(), -1))
		cboType.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Table", PreviewSectionType.Table.ToString(), -1))
		cboType.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Text", PreviewSectionType.Text.ToString(), -1))
		cboType.Properties.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Custom SQL", PreviewSectionType.CustomSql.ToString(), -1))

		' Set current value
		cboType.EditValue = row("TYPE")?.ToString()

		Dim args As New XtraInputBoxArgs
		args.Caption = "Sektion bearbeiten$"
		args.Prompt = "Typ wählen$"
		args.DefaultButtonIndex = 0
		args.Editor = cboType

		Dim o = XtraInputBox.Show(args)

		' A cancelled or empty choice, or an unchanged type below, leaves the row untouched.
		If o Is Nothing OrElse o.ToString() = "" Then Exit Sub

		Dim newType = o.ToString()

		If row("TYPE")?.ToString() = newType Then Exit Sub

		row("TYPE") = newType

		OnSectionTypeChanged(row)

		If newType = PreviewSectionType.CustomSql.ToString() Then
			' Reset column assignment, show custom SQL
			row("COLUMN_IDS") = ""
			RefreshFields("")
			' _syncingDetail is True only while the editor text is being set from the row.
			_syncingDetail = True
			meSQLCommand.Text = row("SQL_COMMAND")?.ToString() & ""
			_syncingDetail = False
		Else
			' Reset custom SQL, show column assignment
			row("SQL_COMMAND") = ""
			_syncingDetail = True
			meSQLCommand.Text = ""
			_syncingDetail = False

			RefreshFields(row("COLUMN_IDS")?.ToString() & "")
		End If

	End Sub

	Private Function CheckSyntax() As Boolean
		Return CheckSyntax(meSQLCommand.Text)
	End Function

	''' <summary>
	''' Reports if the syntax of the given SQL text is valid
	''' or not.
	''' </summary>
	Private Function CheckSyntax(sqlText As String) As Boolean
		Dim isValid As Boolean = False

		If Not bbiSpeichern.Enabled Then
			Meldung("FE-GL-01", ucMssgBoxTyp.mssgOK, "", "")
			Return False

		End If
		If sqlText = "" Then
			Meldung("FE-G1-12", ucMssgBoxTyp.mssgOK, "", "")
			Return False

		End If

		' Only the first three characters of the trimmed, upper-cased text are compared, so "
		' delete from x" is rejected while text starting with UPDATE passes on to execution.
		If Strings.Left(sqlText.Trim.ToUpper, 3) = "DEL" Or Strings.Left(sqlText.Trim.ToUpper, 3) = "INS" Then
			Meldung("FE-G1-08{DEL or INS sind ungültig}", ucMssgBoxTyp.mssgOK, "", "")
			Return False

		End If

		Call BeginTransaction()

		Try
			Dim tbl = Table(SpecialStrUpd(sqlText))
			' The result must contain a SECTION_TYPE column to count as valid; an exception leaves
			' isValid False.
			If Not tbl.Columns.Contains("SECTION_TYPE") Then
				isValid = False
				ucMssgBox("Ungültiger SQL-Befehl, Spalte [SECTION_TYPE] fehlt.", ucMssgBoxTyp.mssgOK, "", "")
			Else
				isValid = True
			End If

		Catch ex As Exception
			Meldung("FE-G1-08{" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.mssgOK, "", "")
		End Try

		' Reached after both success and a caught error, closing the transaction opened above.
		Call Rollback()

		Return isValid

	End Function

End Class
