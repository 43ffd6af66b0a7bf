' Handles the ribbon, grid and form events of a two-tab editor for goods groups and goods units.
' Each ribbon action checks which tab is selected and then works on that tab's grid and editor
' controls. Focusing a grid row copies its columns into the editors, and saving writes the editors
' back to T_WAREN_GR or T_WAREN_EINH. Insert mode is marked by bbiNeu.Tag being "NEW". After each
' save, delete or cancel, EnableButtons(True) is called and the grid is refreshed or reloaded.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports JalviVia

Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Converter
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTab
Imports System.Drawing

Partial Public Class F_A_T_WAREN_GR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Deklarationen"

#End Region ' Deklarationen

#Region "FormHeader-Buttons"

	''' <summary>
	''' Saves the selected tab's record after the required-field check on its grid control passes.
	''' In insert mode it first creates the row with the next free ID and the key field through an
	''' insert procedure. ExecuteFormatSQL then writes every mapped editor into the row with that
	''' ID.
	''' </summary>
	Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

		Dim tabName As String = xtcWaren.SelectedTabPage.Name

		Select Case tabName

			Case xtpWarenGr.Name
				If LanviVo.C_Layout.RequiredCheckDX("", gcWGruppe) = True Then
					' A duplicate group number shows message FE-SD-01 with the long-name caption,
					' puts focus on that field and aborts before anything is written.
					If UniqueGR_Nr() Then
						Dim rc As Boolean = C_MssgBox.Meldung("FE-SD-01{" & uctLang.ValueCaption & "}")
						uctLang.Focus()
						Exit Sub
					End If

					Dim wID As Int32
					If CType(bbiNeu.Tag, String) = "NEW" Then
						' The new ID is the highest existing ID plus one: a top ID of 14 gives 15,
						' and an empty table gives 0 + 1 = 1.
						Dim sql As String = " SELECT  ISNULL(MAX(T_WAREN_GR.ID),0) +1 AS NEW_ID " _
										  & " FROM T_WAREN_GR "
						Dim dtAuftrag As DataTable = C_Data.Table(sql)
						ucnID.Value = dtAuftrag.Rows(0)("NEW_ID")
						Dim sqlInsert As String = "midetor_T_WAREN_GR_INS"
						C_Data.Table(sqlInsert, {C_Data.ParBindInt32("ID", ucnID.Value),
										C_Data.ParBindNVarCh("NUMMER", uctNummer.ValueMaxLenght, uctNummer.Value)})
						wID = ucnID.Value
					Else
						' In edit mode the ID comes from the focused grid row rather than the ID
						' editor.
						wID = CType(gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle)("ID").ToString, Int32)
					End If

					LanviVo.C_Layout.ExecuteFormatSQL("T_WAREN_GR", "ID", wID,
													  {{"ID", ucnID},
													  {"NUMMER", uctNummer},
													  {"KURZ", uctKurz},
													  {"LANG", uctLang},
													  {"LDNR", ucnLDNR},
													  {"ID_T_ME", uchWarenEinh},
													  {"STANDART", uccStandart},
													  {"UNZULASSIG", uccUnzulassig}}
													 )

					' Clearing STANDART on every other row leaves the saved group as the only one
					' still flagged as standard.
					If uccStandart.ValueChecked Then
						Dim sqlUpdate As String = "UPDATE T_WAREN_GR SET STANDART = 0 WHERE ID <> " & wID

						C_Data.ExecuteSQL(sqlUpdate)
					End If

					EnableButtons(True)
					' Refreshing with wID lets the grid reload its data and come back to the row
					' just saved.
					RefreshWarenGr(wID)
				End If

			Case xtpWarenEinh.Name
				If LanviVo.C_Layout.RequiredCheckDX("", gcWEinhei) = True Then
					Dim wID As Int32
					If CType(bbiNeu.Tag, String) = "NEW" Then
						' This uses the same next-ID rule as for groups, applied to T_WAREN_EINH.
						Dim sql As String = " SELECT  ISNULL(MAX(T_WAREN_EINH.ID),0) +1 AS NEW_ID " _
										  & " FROM T_WAREN_EINH "
						ucnIDEinh.Value = C_Data.Table(sql).Rows(0)("NEW_ID")
						Dim sqlInsert As String = "midetor_T_WAREN_EINH_INS"
						C_Data.Table(sqlInsert, {C_Data.ParBindInt32("ID", ucnIDEinh.Value),
												C_Data.ParBindNVarCh("KURZ", uctKurzEinh.ValueMaxLenght, uctKurzEinh.Value)})
						wID = ucnIDEinh.Value
					Else
						wID = CType(gvEinheit.GetDataRow(gvEinheit.FocusedRowHandle)("ID").ToString, Int32)
					End If

					LanviVo.C_Layout.ExecuteFormatSQL("T_WAREN_EINH", "ID", wID,
													  {{"ID", ucnIDEinh},
													  {"NUMMER", uctNummerEinh},
													  {"KURZ", uctKurzEinh},
													  {"LANG", uctLangEinh},
													  {"LDNR", ucnLDNREinh},
													  {"STANDART", uccStandartEinh},
													  {"HOLZ", uccHolz},
													  {"GEWICHT_ATRO", uccGewichAtro},
													  {"GEWICHT_LUTRO", uccGewichLutro},
													  {"FM", uccFM},
													  {"RM", uccRM},
													  {"STUCK", uccStuck},
													  {"HSTUCK", uccHStuck},
													  {"MEMENGE", uccMeMenge},
													  {"MENGE_DECIMAL", ucnMengeDec},
													  {"SRM", uccSRM},
													  {"ENERGIE", uccEnergie}}
													 )

					' As with groups, after this update at most the saved unit keeps STANDART set.
					If uccStandartEinh.ValueChecked Then
						Dim sqlUpdate As String = "UPDATE T_WAREN_EINH SET STANDART = 0 WHERE ID <> " & wID

						C_Data.ExecuteSQL(sqlUpdate)
					End If

					EnableButtons(True)
					RefreshWarenEinh(wID)
				End If
		End Select
	End Sub

	''' <summary>
	''' Cancels editing by running the tab's FocusedRowChanged handler with no arguments. This
	''' reloads the editors from the focused row and discards any unsaved input.
	''' </summary>
	Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
		Dim tabName As String = xtcWaren.SelectedTabPage.Name

		Select Case tabName
			Case xtpWarenEinh.Name
				gvEinheit_FocusedRowChanged(Nothing, Nothing)
			Case xtpWarenGr.Name
				gvGruppe_FocusedRowChanged(Nothing, Nothing)
		End Select
		EnableButtons(True)
	End Sub

	''' <summary>
	''' Deletes the focused record of the selected tab. The grid is only changed when the C_Delete
	''' call returns True.
	''' </summary>
	Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
		Dim tabName As String = xtcWaren.SelectedTabPage.Name
		Select Case tabName
			Case xtpWarenEinh.Name
				Dim wID As Int32 = gvEinheit.GetDataRow(gvEinheit.FocusedRowHandle)("ID").ToString
				Dim rc As Boolean = C_Delete.T_WAREN_EINH(wID)
				If rc = True Then
					' The row is removed from the grid's data first. DoEvents then lets the grid
					' move focus before the newly focused row is read.
					gvEinheit.GetFocusedDataRow.Delete()
					Application.DoEvents()
					Dim dr As DataRow
					dr = gvEinheit.GetDataRow(gvEinheit.FocusedRowHandle)
					' When no data row is left focused, ID 0 is passed to the refresh instead of a
					' row ID.
					If gvEinheit.FocusedRowHandle < 0 Then
						wID = 0
					Else
						wID = dr("ID").ToString
					End If
					dr = Nothing

					RefreshWarenEinh(wID)
					EnableButtons(True)
				End If

			Case xtpWarenGr.Name
				Dim wID As Int32 = gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle)("ID").ToString
				Dim rc As Boolean = C_Delete.T_WAREN_GR(wID)
				If rc = True Then
					gvGruppe.GetFocusedDataRow.Delete()
					Application.DoEvents()
					Dim dr As DataRow
					dr = gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle)
					If gvGruppe.FocusedRowHandle < 0 Then
						wID = 0
					Else
						wID = dr("ID").ToString
					End If
					dr = Nothing

					RefreshWarenGr(wID)
					EnableButtons(True)
				End If
		End Select
	End Sub

#End Region

#Region "Export"
	''' <summary>
	''' All seven export items share this handler. The clicked item is passed on together with the
	''' grid and view of the selected tab.
	''' </summary>
	Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportTOXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
		Dim tabName As String = xtcWaren.SelectedTabPage.Name
		Select Case tabName
			Case xtpWarenEinh.Name
				Call c_grid.Export(gcEinheit, gvEinheit, e.Item)
			Case xtpWarenGr.Name
				Call c_grid.Export(gcGruppe, gvGruppe, e.Item)
		End Select
	End Sub 'Export_Click
#End Region ' Export

#Region "RibbonPage-Print"

	Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
		Dim tabName As String = xtcWaren.SelectedTabPage.Name

		Select Case tabName
			Case xtpWarenEinh.Name
				' The form caption and the value 1 are passed on with the grid of the selected
				' tab.
				C_PrintXtra.DruckPreview(gcEinheit, Text, 1)
			Case xtpWarenGr.Name
				C_PrintXtra.DruckPreview(gcGruppe, Text, 1)
		End Select
	End Sub

#End Region ' RibbonPage-Print

#Region "RibbonPage-Export"
	Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
		' Opens the export popup menu at the current mouse position.
		pmExport.ShowPopup(MousePosition)
	End Sub 'rpgExport_CaptionButtonClick
#End Region ' RibbonPage-Export

#Region "RibbonPage-Close"
	Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
		Me.Close()
	End Sub
#End Region ' RibbonPage-Close

#Region "Form"

	''' <summary>
	''' An enabled Save button means there are unsaved changes, so the user is asked what to do
	''' before the form closes.
	''' </summary>
	Private Sub F_WAREN_TABELE_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		If bbiSpeichern.Enabled Then
			Dim answer As MsgBoxResult
			answer = C_MsgboxMeldung.Show("SI-GL-22")
			Select Case answer
				Case 6 ' Ja
					' Save is triggered from here. If the button is still enabled afterwards, the
					' save did not finish, for example after a failed check, and the close is
					' cancelled.
					bbiSpeichern.PerformClick()
					If bbiSpeichern.Enabled Then
						e.Cancel = True
						Exit Sub
					End If
				Case 7 ' Nein
					' Cancel is triggered from here so the editors fall back to the stored values
					' before the form closes.
					bbiAbbrechen.PerformClick()
				Case 2 ' Abbruch
					e.Cancel = True
					Exit Sub
			End Select
		End If
		' The layout of both grids is stored only when the close goes ahead.
		C_Position.SaveFormDX(Me, {gcEinheit, gcGruppe})
	End Sub

#End Region

#Region "Datagrid"

	''' <summary>
	''' Row changes are allowed only while Close is enabled, so the focus cannot leave the row being
	''' edited while Close is disabled.
	''' </summary>
	Private Sub gvGruppe_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvGruppe.BeforeLeaveRow
		e.Allow = bbiClose.Enabled
	End Sub

	Private Sub gvEinheit_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvEinheit.BeforeLeaveRow
		e.Allow = bbiClose.Enabled
	End Sub

	''' <summary>
	''' Copies the focused group row into the editors. A negative handle means no data row is
	''' focused, and then every editor is blanked.
	''' </summary>
	Private Sub gvGruppe_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvGruppe.FocusedRowChanged
		Dim dr As DataRow
		dr = gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle)
		If gvGruppe.FocusedRowHandle < 0 Then
			ucnID.Value = ""
			uctNummer.Value = ""

			uctKurz.Value = ""
			uctLang.Value = ""
			ucnLDNR.Value = ""

			uchWarenEinh.ValueID = ""
			uchWarenEinh.Value = ""
			uchWarenEinh.ValueLong = ""
			uccStandart.ValueChecked = False
			uccUnzulassig.ValueChecked = False

		Else
			ucnID.Value = dr("ID").ToString
			uctNummer.Value = (dr("NUMMER").ToString)

			uctKurz.Value = (dr("KURZ").ToString)
			uctLang.Value = (dr("LANG").ToString)
			ucnLDNR.Value = (dr("LDNR").ToString)

			' The unit picker gets the unit's ID, short text and long text from the joined columns
			' of the group row.
			uchWarenEinh.ValueID = dr("ID_T_ME").ToString
			uchWarenEinh.Value = dr("T_ME_KURZ").ToString
			uchWarenEinh.ValueLong = dr("T_ME_LANG").ToString

			uccUnzulassig.ValueChecked = CBool(dr("UNZULASSIG"))
			uccStandart.ValueChecked = CBool(dr("STANDART"))
		End If

		dr = Nothing

		EnableButtons(True)
	End Sub

	''' <summary>
	''' Does the same for units: it copies the focused unit row into the editors, or clears them
	''' when the handle is negative.
	''' </summary>
	Private Sub gvEinheit_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvEinheit.FocusedRowChanged
		Dim dr As DataRow
		dr = gvEinheit.GetDataRow(gvEinheit.FocusedRowHandle)
		If gvEinheit.FocusedRowHandle < 0 Then

			ucnIDEinh.Value = ""
			uctNummerEinh.Value = ""
			uctKurzEinh.Value = ""
			uctLangEinh.Value = ""
			ucnLDNREinh.Value = ""
			uccUnzulassigEinh.ValueChecked = False
			uccStandartEinh.ValueChecked = False
			ucnMengeDec.Value = ""
			uccFM.ValueChecked = False
			uccHolz.ValueChecked = False
			uccHStuck.ValueChecked = False
			uccStuck.ValueChecked = False
			uccEnergie.ValueChecked = False
			uccMeMenge.ValueChecked = False
			uccRM.ValueChecked = False
			uccSRM.ValueChecked = False
			uccGewichAtro.ValueChecked = False
			uccGewichLutro.ValueChecked = False
		Else
			ucnIDEinh.Value = dr("ID").ToString
			uctNummerEinh.Value = (dr("NUMMER").ToString)
			uctKurzEinh.Value = (dr("KURZ").ToString)
			uctLangEinh.Value = (dr("LANG").ToString)
			ucnLDNREinh.Value = (dr("LDNR").ToString)
			uccUnzulassigEinh.ValueChecked = CBool(dr("UNZULASSIG"))
			uccStandartEinh.ValueChecked = CBool(dr("STANDART"))

			ucnMengeDec.Value = (dr("MENGE_DECIMAL").ToString)

			uccFM.ValueChecked = CBool(dr("FM"))
			uccHolz.ValueChecked = CBool(dr("HOLZ"))
			uccHStuck.ValueChecked = CBool(dr("HSTUCK"))
			uccStuck.ValueChecked = CBool(dr("STUCK"))
			uccEnergie.ValueChecked = CBool(dr("ENERGIE"))
			uccMeMenge.ValueChecked = CBool(dr("MEMENGE"))
			uccRM.ValueChecked = CBool(dr("RM"))

			uccSRM.ValueChecked = CBool(dr("SRM"))

			uccGewichAtro.ValueChecked = CBool(dr("GEWICHT_ATRO"))

			uccGewichLutro.ValueChecked = CBool(dr("GEWICHT_LUTRO"))
		End If

		dr = Nothing

		EnableButtons(True)

	End Sub

	''' <summary>
	''' Returns True when another group that is not UNZULASSIG already uses the entered number. The
	''' count from the query converts to Boolean, so 0 gives False and 1 or more gives True.
	''' </summary>
	Private Function UniqueGR_Nr() As Boolean
		UniqueGR_Nr = False

		' With no focused row, or when the group itself is marked UNZULASSIG, the check returns
		' False straight away.
		If gvGruppe.FocusedRowHandle < 0 Then
			Exit Function
		End If

		If uccUnzulassig.ValueChecked Then
			Exit Function
		End If

		Dim lieK As String = ""

		If CType(bbiNeu.Tag, String) = "NEW" Then
			lieK = ""
		Else
			' In edit mode the group's own ID is excluded, so it does not count as its own
			' duplicate.
			lieK = " AND T_WAREN_GR.ID <> " & gvGruppe.GetDataRow(gvGruppe.FocusedRowHandle)("ID").ToString
		End If

		Dim dt As DataTable
		Dim strSQL As String = "SELECT COUNT(T_WAREN_GR.ID) AS POCET " _
						   & " FROM T_WAREN_GR " _
						   & " WHERE ISNULL(T_WAREN_GR.UNZULASSIG,0) = 0 " _
						   & " AND T_WAREN_GR.NUMMER " & IIf(uctNummer.Value = "", " IS NULL", " = '" & Replace(uctNummer.Value, "'", "''") & "'") & lieK
		dt = C_Data.Table(strSQL)

		UniqueGR_Nr = dt.Rows(0)("POCET")
	End Function

	Private Sub gvGruppe_DoubleClick(sender As Object, e As EventArgs) Handles gvGruppe.DoubleClick
		' A double-click opens the edit action, but only when the edit button is enabled and
		' visible and the click hits a data row.
		If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
			' otvorenie daného prvku menu
			' reakcia na double click
			Dim view As GridView = CType(sender, GridView)
			Dim pt As System.Drawing.Point = view.GridControl.PointToClient(Control.MousePosition)
			Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)

			' Is the double-click performed in the grid's data row?
			If info.InRow Then
				bbiBearbeiten.PerformClick()
			End If
		End If
	End Sub

#End Region

	''' <summary>
	''' Whenever the row count changes and a data row is focused, the editors are reloaded from that
	''' row. The sender is late-bound here.
	''' </summary>
	Private Sub gvEinheit_RowCountChanged(sender As Object, e As EventArgs) Handles gvEinheit.RowCountChanged
		If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvEinheit_FocusedRowChanged(gvEinheit, Nothing)
	End Sub

	''' <summary>
	''' The group grid follows the same rule: when its row count changes and a data row is focused,
	''' its editors are reloaded.
	''' </summary>
	Private Sub gvGruppe_RowCountChanged(sender As Object, e As EventArgs) Handles gvGruppe.RowCountChanged
		If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvGruppe_FocusedRowChanged(gvGruppe, Nothing)
	End Sub

End Class
