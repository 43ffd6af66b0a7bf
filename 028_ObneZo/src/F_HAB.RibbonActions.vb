' Event handlers for the F_HAB ribbon form, which pass user actions on to ucTabPolter, c_hab and
' the form's own Refresh methods. Choosing a contract in uchVertragLos fills uchWaldbesitzerLos
' from the contract's customer address, but only while that field is still empty. The three
' picture editors share one context-menu handler. It strips the built-in menu and puts the form's
' document ribbon buttons at the top. Booking and document actions run only when a selection is
' found, and they refresh the form only after c_hab reports success.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DorlaVex
Imports LanviVo
Imports ObraBex
Imports CalbeTra
Imports DevExpress.XtraBars

Partial Public Class F_HAB
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	Private Sub uchVertragLos_ValueChanged() Handles uchVertragLos.ValueChanged

		If uchVertragLos.ValueID <> "" Then
			' An owner that is already chosen is kept, so changing the contract never overwrites
			' it. CLng throws if ValueID is not numeric.
			If uchWaldbesitzerLos.ValueID = "" Then
				Dim dt = C_Data.Table($"SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM VERTRAG_KOPF  INNER JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU WHERE VERTRAG_KOPF.ID = {CLng(uchVertragLos.ValueID)}")
				' If the contract has no linked address, only Value is cleared, so ValueID and
				' ValueLong keep their old contents.
				If dt.Rows.Count = 0 Then
					uchWaldbesitzerLos.Value = ""
				Else
					uchWaldbesitzerLos.ValueID = dt.Rows(0)("ID").ToString
					uchWaldbesitzerLos.Value = dt.Rows(0)("NUMMER").ToString
					uchWaldbesitzerLos.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
				End If
				dt = Nothing
			End If
		End If
	End Sub

	Private Sub pictureEdit_PopupMenuShowing(sender As Object, e As DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs) Handles peKopfDoc.PopupMenuShowing, peLosDoc.PopupMenuShowing, peHabDoc.PopupMenuShowing

		If e.PopupMenu IsNot Nothing Then
			Dim popupMenu = e.PopupMenu

			' The loop runs backwards so that RemoveAt does not shift the items still to be
			' visited.
			For ii = popupMenu.Items.Count - 1 To 0 Step -1
				If popupMenu.Items(ii).Tag Is Nothing Then
					e.PopupMenu.Items.RemoveAt(ii)
				Else
					Select Case popupMenu.Items(ii).Tag
						' Tagged items are kept but hidden when their tag is one of these four
						' StringId values.
						Case CType(24, StringId), CType(27, StringId), CType(26, StringId), CType(28, StringId)
							e.PopupMenu.Items(ii).Visible = False
					End Select
				End If
			Next

			Dim dxLoeschen As New DXMenuItem(bbiDocLoschen.Caption, AddressOf bbiDocLoschen.PerformClick, bbiDocLoschen.ImageOptions.SvgImage)
			Dim dxOpen As New DXMenuItem(bbiDocOpen.Caption, AddressOf bbiDocOpen.PerformClick, bbiDocOpen.ImageOptions.SvgImage)
			Dim dxNeu As New DXMenuItem(bbiDocNeu.Caption, AddressOf bbiDocNeu.PerformClick, bbiDocNeu.ImageOptions.SvgImage)

			' Each item is inserted at index 0, so the last insert ends up first and the final
			' order is Neu, Open, Löschen. Disabled buttons get no menu entry.
			If bbiDocLoschen.Enabled Then popupMenu.Items.Insert(0, dxLoeschen)
			If bbiDocOpen.Enabled Then popupMenu.Items.Insert(0, dxOpen)
			If bbiDocNeu.Enabled Then popupMenu.Items.Insert(0, dxNeu)
			popupMenu = Nothing
		End If
	End Sub

	Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
		ucTabPolter.RefreshData(ucTabPolter.FocusedPolterID)
	End Sub

	Private Sub bbiFensterEinstellen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFensterEinstellen.ItemClick
		ucTabPolter.DocumentEinstellen()
	End Sub

	Private Sub bbiNHholzBuchen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNHholzBuchen.ItemClick

		Dim idHabArt = 0
		' Only the first checked entry in lHabArt is used. If none is checked, idHabArt stays 0
		' and nothing is booked.
		For ii = 0 To lHabArt.Count - 1
			If lHabArt(ii).Checked Then
				idHabArt = CInt(lHabArt(ii).Tag)
				Exit For
			End If
		Next

		If Not idHabArt = 0 Then
			Dim IdKopfLos = c_hab.OnNHholzBuchen_ItemClick(IdHabKopf, idHabArt)
			' A result of 0 or less means nothing was booked, so the form is not refreshed and
			' bolChange stays unchanged.
			If IdKopfLos > 0 Then
				RefreshHab(IdKopfLos)
				RefreshHabLosKopf(IdKopfLos)
				RefreshPolter(IdKopfLos)
				EnableButtons(True)
				bolChange = True
			End If
		End If


	End Sub

	Private Sub bbiVermDokument_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVermDokument.ItemClick

		If gvHabdaten.FocusedRowHandle < 0 Then
			C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Fehler, "", "")
			Exit Sub
		End If
		' The "0" prefix turns an empty ID into 0, which skips the action. For example, "15"
		' becomes "015", which converts to 15.
		Dim id_hab = CInt("0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString)
		If id_hab <> 0 Then
			Dim ret_VermDokument = c_hab.OnVermarkungDocOpen_ItemClick(id_hab)
			' The row is reloaded only when c_hab reports success.
			If ret_VermDokument Then
				RefreshHab(id_hab)
			Else
				Exit Sub
			End If
		End If

	End Sub

	Private Sub gvHabdaten_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles gvHabdaten.CustomColumnDisplayText

	End Sub

End Class
