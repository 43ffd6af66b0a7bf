' Modal dialog that edits one storage location's settings: its HAB selection flag, the other
' locations linked to it and the catalogue articles assigned to it. Run loads the header, fills
' two checked lists with candidates, then RefreshKopf ticks the items that already have link rows
' and stores each row's ID in the item's Tag, or 0 when none. On save, check state and Tag are
' compared so only changed items cause a DELETE or INSERT. The lists must be filled before
' RefreshKopf, which only walks existing items.
Imports ObraBex
Imports CalbeTra
Imports MidetorLocCore
Imports DorlaVex
Imports LanviVo

Public Class F_Lager_Setting
	''' <summary>
	''' Location ID shared by every query in the form; Run sets it before anything else runs.
	''' </summary>
	Dim IdT_Lager As Integer
	Public Sub Run(ByVal pIdT_Lager As Integer, ByVal pReadOnly As Boolean)
		IdT_Lager = pIdT_Lager

		' Read-only mode disables saving and locks both lists and the HAB checkbox.
		bbiSpeichernClose.Enabled = Not pReadOnly
		lcbcLager.ReadOnly = pReadOnly
		lcbcArtikel.ReadOnly = pReadOnly
		uccHAB_Auswahl.ValueEnabled = Not pReadOnly

		C_Loc.LoadFormStrings(Me, True)

		Dim mDrLager As DataRow
		With C_Data.Table("SELECT T_LAGERBEREICH.KURZ LAGERBEREICH,T_LAGERGRUPPE.KURZ LAGERGRUPPE,T_LAGER.KURZ LAGER,T_ME.KURZ ME,T_LAGER.ID_T_ME FROM T_LAGER" &
						  " LEFT JOIN T_LAGERGRUPPE ON T_LAGERGRUPPE.ID = T_LAGER.ID_T_LAGERGRUPPE" &
						  " LEFT JOIN T_LAGERBEREICH ON T_LAGERBEREICH.ID = T_LAGERGRUPPE.ID_T_LAGERBEREICH" &
						  " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" &
						  " WHERE T_LAGER.ID = " & IdT_Lager)
			' With no matching row, a detached blank row is used so the title read below does not
			' fail.
			If .Rows.Count = 0 Then mDrLager = .NewRow Else mDrLager = .Rows(0)
		End With
		Text = mDrLager("LAGER").ToString

		With C_Data.Table("SELECT ID,KURZ FROM T_LAGER WHERE T_LAGER.UNZULASSIG = 0 AND T_LAGER.IST_INVENTURLAGER = 0 ORDER BY LDNR")
			For i As Integer = 0 To .Rows.Count - 1
				' The edited location is left out of the list so it cannot be linked to itself.
				If CDbl(.Rows(i)("ID").ToString) <> IdT_Lager Then
					lcbcLager.Items.Add(New MyList(.Rows(i)("KURZ").ToString, CInt(.Rows(i)("ID").ToString)))
				End If
			Next
		End With

		' Only catalogue entries with FREIBIT1 = 1 are offered as assignable articles.
		With C_Data.Table("SELECT ID,WARENKATALOG.KURZ KURZ FROM WARENKATALOG WHERE FREIBIT1 = 1 ORDER BY KURZ")
			For i As Integer = 0 To .Rows.Count - 1
				lcbcArtikel.Items.Add(New MyList(.Rows(i)("KURZ").ToString, CInt(.Rows(i)("ID").ToString)))
			Next
		End With
		RefreshKopf()
		C_Position.LoadFormDX(Me)
		' Blocks until the dialog closes, so Run returns only after saving or cancelling.
		ShowDialog()

	End Sub
	Private Sub RefreshKopf()
		' Expects the location row to exist, since Rows(0) is read without a count check.
		With C_Data.Table("SELECT T_LAGER.IST_HAB_AUSWAHL,T_LAGER.IST_INVENTURLAGER FROM T_LAGER WHERE T_LAGER.ID = " & IdT_Lager)
			uccHAB_Auswahl.ValueChecked = CBool(.Rows(0)("IST_HAB_AUSWAHL"))
			uccIst_InventurLager.ValueChecked = CBool(.Rows(0)("IST_INVENTURLAGER"))
		End With

		' Links point to this location as ZU; a candidate is ticked when a row names it as VON.
		' Example: row ID 17 with VON 5 ticks the item for location 5 and sets its Tag to 17.
		Dim mdtLagerVerbindungen As DataTable = C_Data.Table("SELECT ID,ID_T_LAGER_VON FROM TSP_LAGER_VERBINDUNG WHERE ID_T_LAGER_ZU = " & IdT_Lager)
		For i As Integer = 0 To lcbcLager.Items.Count - 1
			Dim mDrLagerVerbindung() As DataRow = mdtLagerVerbindungen.Select("ID_T_LAGER_VON = " & DirectCast(lcbcLager.Items(i).Value, MyList).ID)
			' Only the first matching row's ID is kept in Tag.
			If mDrLagerVerbindung.Length = 0 Then lcbcLager.Items(i).CheckState = CheckState.Unchecked : DirectCast(lcbcLager.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag = 0 Else lcbcLager.Items(i).CheckState = CheckState.Checked : DirectCast(lcbcLager.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag = mDrLagerVerbindung(0)("ID")
		Next

		' Same tick-and-Tag pass for articles, matching on ID_WARENKATALOG.
		Dim mDtLagerArtikel As DataTable = C_Data.Table("SELECT ID,ID_WARENKATALOG FROM TSP_LAGER_ARTIKEL WHERE ID_T_LAGER = " & IdT_Lager)
		For i As Integer = 0 To lcbcArtikel.Items.Count - 1
			Dim mDrLagerArtikel() As DataRow = mDtLagerArtikel.Select("ID_WARENKATALOG = " & DirectCast(lcbcArtikel.Items(i).Value, MyList).ID)
			If mDrLagerArtikel.Length = 0 Then lcbcArtikel.Items(i).CheckState = CheckState.Unchecked : DirectCast(lcbcArtikel.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag = 0 Else lcbcArtikel.Items(i).CheckState = CheckState.Checked : DirectCast(lcbcArtikel.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag = mDrLagerArtikel(0)("ID")
		Next

	End Sub

	Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
		' Nothing is written unless the required-field check passes; the dialog then stays open.
		If C_Layout.RequiredCheckDX("", gcForm) Then
			C_Layout.ExecuteFormatSQL("T_LAGER", "ID", IdT_Lager, {
									  {"IST_HAB_AUSWAHL", uccHAB_Auswahl}})

			' Unchecked with a nonzero Tag deletes the existing link, checked with Tag 0 inserts
			' one, and unchanged items issue no SQL.
			For i As Integer = 0 To lcbcLager.Items.Count - 1
				If lcbcLager.Items(i).CheckState = CheckState.Unchecked Then
					If DirectCast(lcbcLager.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag <> 0 Then
						C_Data.ExecuteSQL("DELETE FROM TSP_LAGER_VERBINDUNG WHERE ID = " & DirectCast(lcbcLager.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag)
					End If
				Else
					If DirectCast(lcbcLager.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag = 0 Then
						C_Data.ExecuteSQL($"INSERT INTO TSP_LAGER_VERBINDUNG (ID_T_LAGER_VON,ID_T_LAGER_ZU) VALUES ({DirectCast(lcbcLager.Items(i).Value, MyList).ID},{IdT_Lager})")
					End If
				End If
			Next
			For i As Integer = 0 To lcbcArtikel.Items.Count - 1
				If lcbcArtikel.Items(i).CheckState = CheckState.Unchecked Then
					If DirectCast(lcbcArtikel.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag <> 0 Then
						C_Data.ExecuteSQL("DELETE FROM TSP_LAGER_ARTIKEL WHERE ID = " & DirectCast(lcbcArtikel.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag)
					End If
				Else
					If DirectCast(lcbcArtikel.Items(i), DevExpress.XtraEditors.Controls.ListBoxItem).Tag = 0 Then
						C_Data.ExecuteSQL($"INSERT INTO TSP_LAGER_ARTIKEL (ID_WARENKATALOG,ID_T_LAGER) VALUES ({DirectCast(lcbcArtikel.Items(i).Value, MyList).ID},{IdT_Lager})")
					End If
				End If
			Next

			' Closing goes through bbiClose, which also raises FormClosing.
			bbiClose.PerformClick()
		End If
	End Sub

	Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
		Close()
	End Sub

	Private Sub F_Lager_Setting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		' Form position is saved on every close path, including save and cancel.
		C_Position.SaveFormDX(Me)
	End Sub

	Private Sub lcbcArtikel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lcbcArtikel.SelectedIndexChanged

	End Sub

	Private Sub F_Lager_Setting_Load(sender As Object, e As EventArgs) Handles Me.Load

	End Sub
End Class
