' Fills the HAB grid, runs the edit, save, cancel and close commands, and writes the edited price
' calculation back to the database. Edit turns editing on with EnableButtons(False), and save or
' cancel turn it off again with EnableButtons(True). Save stores three header values, then walks
' every edited row and every category in dtKH to insert missing HAB_RECH_DATA records and update
' their unit and price. It then passes the focused ID to c_hab's check and reloads only if that
' check succeeds. While bbiSpeichern is still enabled, closing the form asks to save, and it then
' releases the lock unless read-only.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports DorlaVex.C_Data

Partial Public Class F_HAB_Preiskalkulation
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	''' <summary>
	''' Lädt das GridControl mit den Hab
	''' </summary>
	Private Sub RefreshHab()
		' The grid takes the stored-procedure result for the current header, with 0 passed as the
		' HABART filter.
		gcHabdaten.DataSource = Table("midetor_HAB_SEL", ParBindInt32("pID_HAB_KOPF", IdHabKopf), ParBindInt32("pID_T_HABART", 0))

		With gvHabdaten
			' A listed field gets its caption from colString2 by key, and every field not listed
			' in the Select is hidden.
			For colIndex As Integer = 0 To .Columns.Count - 1
				Select Case .Columns(colIndex).FieldName
					Case "HAB_LK_LOSNR"
						.Columns(colIndex).Caption = CStr(colString2.Item("566"))
					Case "POLTER_NUMMER"
						.Columns(colIndex).Caption = CStr(colString2.Item("567"))

					Case "T_KLST_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("503"))
					Case "T_FARBE_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("507"))
					Case "T_HOLZART_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("487"))
					Case "T_HOLZSORTE_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("491"))
					Case "T_GKL_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("495"))
					Case "T_STKL_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("499"))
					Case "T_NA_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("340"))

					Case "T_KALAMITAET_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("949"))

					Case "LAENGE"
						.Columns(colIndex).Caption = CStr(colString2.Item("571"))
						' The number of decimals comes from the LAENGE_DEC setting, so a value of
						' 2 gives the mask "##,##0.00".
						.Columns(colIndex).ColumnEdit = JalviVia.C_GridDX.FormatColNum("##,##0." & StrDup(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))
					Case "DM"
						.Columns(colIndex).Caption = CStr(colString2.Item("572"))
					Case "STK"
						.Columns(colIndex).Caption = CStr(colString2.Item("573"))
					Case "MENGE"
						.Columns(colIndex).Caption = CStr(colString2.Item("575"))
					Case "T_ME_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("511"))
					Case "UFAKT"
						.Columns(colIndex).Caption = CStr(colString2.Item("574"))
					Case "KUBATUR"
						.Columns(colIndex).Caption = CStr(colString2.Item("576"))

					Case "NUMMER"
						.Columns(colIndex).Caption = CStr(colString2.Item("568"))
					Case "T_HABART_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("431"))
					Case "T_ERFASUNG_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("483"))
					Case "T_RINDENKENNZ_KURZ"
						.Columns(colIndex).Caption = CStr(colString2.Item("515"))
					Case "RINDE_WERT"
						.Columns(colIndex).Caption = CStr(colString2.Item("569"))
					Case "RINDE_PROZENT_GRID"
						.Columns(colIndex).Caption = CStr(colString2.Item("570"))

					Case "TROCKEN"
						.Columns(colIndex).Caption = CStr(colString2.Item("1019"))
					Case "WASSERGEHALT"
						.Columns(colIndex).Caption = CStr(colString2.Item("1020"))
					Case "ZOPFDURCHMESSER"
						.Columns(colIndex).Caption = CStr(colString2.Item("868"))

					Case Else
						.Columns(colIndex).Visible = False
				End Select
			Next
		End With
	End Sub

	''' <summary>
	''' Ereignis-Procedure: Klick auf "Bearbeiten"
	''' </summary>
	Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
		If bolReadOnly Then
			C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
			Exit Sub
		End If

		' A focused row is required only on the Stamm tab, and a negative handle means no data row
		' is focused.
		If xtcMain.SelectedTabPage.Name = xtpStamm.Name AndAlso gvHabdaten.FocusedRowHandle < 0 Then
			C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
			Exit Sub
		End If

		EnableButtons(False)
	End Sub

	''' <summary>
	''' Wandelt eine Zahleneingabe in ein SQL-Zahlenliteral um
	''' </summary>
	Private Shared Function SqlDecimal(value As String) As String
		Dim number As Decimal
		' Commas become dots, so "12,5" and "12.5" both parse in invariant culture as 12.5, and
		' any text that cannot be parsed gives the literal NULL.
		If Decimal.TryParse(value.Replace(",", "."), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, number) Then
			Return number.ToString(Globalization.CultureInfo.InvariantCulture)
		End If
		Return "NULL"
	End Function

	''' <summary>
	''' Wandelt eine ID-Eingabe in ein SQL-Zahlenliteral um
	''' </summary>
	Private Shared Function SqlInteger(value As String) As String
		Dim number As Long
		' Surrounding blanks are trimmed, so " 42 " gives "42", while "4.2" or "abc" give NULL.
		If Long.TryParse(value.Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, number) Then
			Return number.ToString(Globalization.CultureInfo.InvariantCulture)
		End If
		Return "NULL"
	End Function

	''' <summary>
	''' Wandelt eine kommagetrennte ID-Liste in eine SQL-Zahlenliste um
	''' </summary>
	Private Shared Function SqlIdList(value As String) As String
		Dim parts As New System.Collections.Generic.List(Of String)
		' Blank entries stay as empty entries and entries that cannot be parsed are dropped, so
		' "12, ,x,7" becomes "12,,7".
		For Each part As String In value.Split(","c)
			Dim number As Long
			If part.Trim() = "" Then
				parts.Add("")
			ElseIf Long.TryParse(part.Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, number) Then
				parts.Add(number.ToString(Globalization.CultureInfo.InvariantCulture))
			End If
		Next
		Return String.Join(",", parts)
	End Function

	''' <summary>
	''' Ereignis-Procedure: Klick auf "Speichern"
	''' </summary>
	Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
		Dim position As Integer
		Dim other As Integer
		Dim page As Integer

		' This commits any cell still being edited, so the values read below include it.
		abgvEdit.CloseEditor()

		' A checked box is stored as 1 and an unchecked one as 0.
		ExecuteSQL("UPDATE HAB_KOPF SET PREISKALK_SCHLAG = " & CStr(IIf(bciSchlag.Checked, 1, 0)) & " WHERE ID = " & CStr(IdHabKopf))
		ExecuteSQL("UPDATE HAB_KOPF SET PREISKALK_RUCK = " & CStr(IIf(bciRuck.Checked, 1, 0)) & " WHERE ID = " & CStr(IdHabKopf))
		' An empty or null fixed amount is stored as NULL, and any other value goes through
		' SqlDecimal.
		ExecuteSQL("UPDATE HAB_KOPF SET PREISKALK_FIXBETRAG = " & If(IsNothing(beiFixBetrag.EditValue) OrElse IsDBNull(beiFixBetrag.EditValue) OrElse beiFixBetrag.EditValue.ToString = "", "NULL", SqlDecimal(beiFixBetrag.EditValue.ToString)) & " WHERE ID = " & IdHabKopf)

		Dim _ID_T_HABART As Integer

		For mainLoop As Integer = 0 To abgvEdit.RowCount - 1
			Dim DatasourceRowIndex As Integer

			' The loop index is turned into a data-source row and back into a row handle, and
			' negative handles such as group rows are skipped.
			DatasourceRowIndex = abgvEdit.GetRowHandle(abgvEdit.GetDataSourceRowIndex(mainLoop))

			If DatasourceRowIndex >= 0 Then

				' The leading "0" makes an empty cell give 0, while "5" becomes "05", which is 5.
				_ID_T_HABART = CInt("0" & abgvEdit.GetRowCellValue(DatasourceRowIndex, "ID_T_HABART").ToString)

				' Each category's ID_T_KAT_ADRESS is the column suffix, so 3 selects the columns
				' ID_T_ME3, PREIS_EINH3 and BELEG3.
				For secondLoop As Integer = 0 To dtKH.Rows.Count - 1

					' Ausg.RG-Daten nur schreiben, wenn diese verfügbar sind
					Dim ID_T_KAT_ADRESS As Integer = CInt(dtKH.Rows(secondLoop).Item("ID_T_KAT_ADRESS"))

					' "And" binds tighter than "OrElse", so a category is skipped when it is an
					' outgoing invoice the user may not see, or when its BELEG flag is "1".
					If CBool(dtKH.Rows(secondLoop).Item("IST_AUSGANGSRECHNUNG")) And AllowSeeAusgangRechData = False OrElse
					 abgvEdit.GetRowCellValue(DatasourceRowIndex, "BELEG" & CStr(ID_T_KAT_ADRESS)).ToString = "1" Then
						' hier kein „Continue“ möglich, wenn mehrere Kategorien abgefragt werden müssen!!
					Else

						Dim ID_T_ME As String = abgvEdit.GetRowCellValue(DatasourceRowIndex, "ID_T_ME" & CStr(ID_T_KAT_ADRESS)).ToString
						Dim Preis As String = abgvEdit.GetRowCellValue(DatasourceRowIndex, "PREIS_EINH" & CStr(ID_T_KAT_ADRESS)).ToString

						' Only HAB IDs from this row's IDS list that have no matching #HRD entry
						' for this category get a new record. The first character of IDS is
						' dropped, and the rest is cleaned by SqlIdList and placed after a leading
						' 0.
						If Preis <> "" Then
							' Zeile schreiben, wenn Kopfdaten nicht belegt sind
							ExecuteSQL("INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG)" &
							 " SELECT HAB.ID," & CStr(ID_T_KAT_ADRESS) & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User &
							 " FROM HAB LEFT JOIN #HRD ON #HRD.ID_HAB = HAB.ID And #HRD.ID_T_KAT_ADRESS = " & CStr(ID_T_KAT_ADRESS) &
							 " WHERE #HRD.ID IS NULL AND HAB.ID IN (0" & SqlIdList(Mid(abgvEdit.GetRowCellValue(DatasourceRowIndex, "IDS").ToString, 2)) & ")")
						End If

						' This update also runs when the price is empty, and it then sets unit and
						' price to NULL for these HAB rows.
						ExecuteSQL("UPDATE HAB_RECH_DATA SET ID_T_ME = " & IIf(ID_T_ME = "", "NULL", SqlInteger(ID_T_ME)) & ",PREIS_EINH = " & IIf(Preis = "", "NULL", SqlDecimal(Preis)) & " WHERE ID_T_KAT_ADRESS = " & CStr(ID_T_KAT_ADRESS) & " AND ID_HAB IN (0" & SqlIdList(Mid(abgvEdit.GetRowCellValue(DatasourceRowIndex, "IDS").ToString, 2)) & ")")
					End If
				Next

			End If
		Next

		' Only one of these is filled, according to the tab: the focused HAB ID on Stamm goes into
		' page, the focused lot ID on Los goes into position, and Liste passes none.
		position = 0
		other = 0
		page = 0

		Dim CurrentTabName As String = xtcMain.SelectedTabPage.Name
		If CurrentTabName = xtpStamm.Name Then
			If gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetFocusedRowCellValue("ID").ToString <> "" Then
				page = CInt(gvHabdaten.GetFocusedRowCellValue("ID"))
			End If
		ElseIf CurrentTabName = xtpLos.Name Then
			If gvLosdaten.FocusedRowHandle >= 0 AndAlso gvLosdaten.GetFocusedRowCellValue("ID").ToString <> "" Then
				position = CInt(gvLosdaten.GetFocusedRowCellValue("ID").ToString)
			End If
		ElseIf CurrentTabName = xtpListe.Name Then
			' muss nix sein
		End If

		' Data is reloaded and editing ends only when the check returns zero or more. Otherwise
		' the save button stays enabled, and FormClosing relies on that.
		If c_hab.CustHabVermarktungPrufung(IdHabKopf, position, other, page, "PREISKALK") >= 0 Then
			LoadHRD()
			RefreshDef()
			EnableButtons(True)
		End If
	End Sub

	''' <summary>
	''' Ereignis-Procedure: Klick auf "Abbrechen"
	''' </summary>
	Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
		' Cancelling writes nothing and only reloads the displayed definitions.
		EnableButtons(True)
		RefreshDef()
	End Sub

	''' <summary>
	''' Ereignis-Procedure: Klick auf "Close"
	''' </summary>
	Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
		Close()
	End Sub

	''' <summary>
	''' Ereignis-Procedure: Beim Verlassen der Form: Lock freigeben, Speichern-Button anklicken usw.
	''' </summary>
	Private Sub F_HAB_Preiskalkulation_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		' An enabled save button means the form is still in edit mode with changes not yet saved.
		If bbiSpeichern.Enabled Then
			Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22")
				Case MsgBoxResult.Yes
					bbiSpeichern.PerformClick()
					' If saving did not end edit mode, for example because the check failed, the
					' close is stopped.
					If bbiSpeichern.Enabled Then
						e.Cancel = True
						Exit Sub
					End If
				Case MsgBoxResult.No
					' Discarding runs the cancel command only when a header ID is set.
					If IdHabKopf <> 0 Then
						bbiAbbrechen.PerformClick()
					End If
					Exit Select
				Case MsgBoxResult.Cancel
					e.Cancel = True
					Exit Sub
			End Select
		End If

		If Not bolReadOnly Then
			' The lock is released only when the form is not read-only.
			C_Lock.LockOff("ID_HAB_KOPF_RECH_DATA", IdHabKopf)
		End If

		' The layouts of the three grids are saved before the MDI parent is told the form is
		' closing.
		C_Position.SaveFormDX(Me, {gcLosdaten, gcHabdaten, gcEdit})
		c_mdi.MDIFormClose(Handle, False, IdHabKopf)
	End Sub

	''' <summary>
	''' Ereignis-Procedure: Vor dem Verlassen einer Zeile: "Leaveable" gleich "enable" von bbiClose setzen 
	''' </summary>
	Private Sub gvHabdaten_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvHabdaten.BeforeLeaveRow
		' Moving to another row is allowed only while the close button is enabled.
		e.Allow = bbiClose.Enabled
	End Sub

	''' <summary>
	''' Ereignis-Procedure: Beim Ändern der fokussierten Zeile, wenn nicht gerade geladen wird -> Beschriftung refreshen
	''' </summary>
	Private Sub gvHabdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvHabdaten.FocusedRowChanged
		' bolLoad suppresses the refresh while data is being loaded.
		If bolLoad Then Return

		RefreshDef()
	End Sub

End Class
