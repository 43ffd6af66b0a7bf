' Shows a modal goods-catalogue search dialog and reports which catalogue entry the user picked.
' Run stores the caller's options in form fields, loads localized strings and the action menu, and
' fills the goods-group checklist from the database, pre-checking groups remembered from the last
' session. It then loads the grid and its saved layout and blocks in ShowDialog, after which
' bAusWahl decides the return value and whether an ID is written back.
Option Explicit On
Imports WfpNGgen
Imports WfpLocCore
Imports JaldeRio
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Partial Public Class F_Waren_Suchen
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	Private WithEvents badcWarenSuchenDx As DevExpress.XtraBars.BarAndDockingController
	Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

	Public Function Run(pReadOnly As Boolean, pIdAcl As String, ByRef pIdWarenKatalogByRef As String, pIdRechKopf As Integer) As Boolean
		Dim strIdWarenGr As String

		bolReadOnly = pReadOnly
		' Prefixing "0" turns an empty passed ID into "0".
		IdWarenKatalog = "0" & pIdWarenKatalogByRef
		strIdAclWhere = pIdAcl
		IdRechKopf = pIdRechKopf

		C_Loc.LoadFormStrings(Me, True)

		Dim formMenu As New C_FormAction(Me)
		formMenu.InitCustomActionMenu()

		' Werte aus der letzten Sitzung
		strIdWarenGr = c_LetzteWerte.getTextUser("Waren_GR", C_SharedData.ID_User)

		clbcWarenGr.Items.Clear()

		Dim tableWarenGr As System.Data.DataTable
		' Only groups with at least one admissible catalogue entry are listed, and the ACL clause
		' is added only for a non-empty pIdAcl. For a nonzero IdRechKopf, IST_ABSCHLAGSZAHLUNG
		' must equal the count of flagged RECH_KOPF rows with that ID. Groups without LDNR sort
		' last, and shorter numbers sort first, so "2" precedes "10".
		tableWarenGr = C_Data.Table("SELECT T_WAREN_GR.ID,T_WAREN_GR.NUMMER,T_WAREN_GR.KURZ, T_WAREN_GR.LANG, " &
									"T_WAREN_GR.ID_T_ME , T_ME.KURZ AS T_ME_KURZ, T_ME.LANG AS T_ME_LANG, " &
									"T_WAREN_GR.LDNR, T_WAREN_GR.STANDART, T_WAREN_GR.UNZULASSIG " &
									"FROM T_WAREN_GR LEFT JOIN T_ME ON T_ME.ID = T_WAREN_GR.ID_T_ME  WHERE T_WAREN_GR.ID IN (" &
									"SELECT WARENKATALOG.ID_T_WAREN_GR FROM WARENKATALOG WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 " & If(strIdAclWhere = "", "", C_Selection.ACL("WARENKATALOG", CInt(strIdAclWhere))) &
									If(IdRechKopf = 0, "", " AND WARENKATALOG.IST_ABSCHLAGSZAHLUNG = " & CStr(C_Data.Table("SELECT ID FROM RECH_KOPF WHERE IST_ABSCHLAGSZAHLUNG = 1 AND ID = " & CStr(IdRechKopf)).Rows.Count)) &
									") ORDER BY ISNULL(T_WAREN_GR.LDNR,99999), LEN(T_WAREN_GR.NUMMER), T_WAREN_GR.NUMMER")


		For i As Integer = 0 To tableWarenGr.Rows.Count - 1
			' Wrapping both sides in commas keeps ID 1 from matching inside "3,12". Items whose
			' group is UNZULASSIG are added disabled.
			clbcWarenGr.Items.Add(
				New MyList(tableWarenGr.Rows(i).Item("LANG").ToString, CInt(tableWarenGr.Rows(i).Item("ID")), CStr(tableWarenGr.Rows(i).Item("ID"))),
				CType(CInt(IIf(InStr("," & strIdWarenGr & ",", "," & tableWarenGr.Rows(i).Item("ID") & ",") = 0, CheckState.Unchecked, CheckState.Checked)), CheckState),
				CBool(Not tableWarenGr.Rows(i).Item("UNZULASSIG"))
			)
		Next
		tableWarenGr = Nothing


		For i As Integer = 0 To clbcWarenGr.Items.Count - 1
			If clbcWarenGr.Items.Item(i).CheckState = CheckState.Checked Then
				strIdWarenGr = CStr(strIdWarenGr & IIf(strIdWarenGr = "", "", ",") & CType(clbcWarenGr.Items.Item(i).Value, MyList).Tag)
			End If
		Next

		RefreshGrid("0")
		EnableButtons(True)
		C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcWaren})
		ShowDialog()

		Run = bAusWahl
		If bAusWahl = True Then
			' The first selected row supplies the returned ID.
			pIdWarenKatalogByRef = CStr(gvWaren.GetDataRow(gvWaren.GetSelectedRows()(0))("ID"))
		End If
	End Function
	Private Sub EnableButtons(pValue As Boolean)
		bbiNeu.Enabled = Not bolReadOnly And pValue
		' Editing also needs a focused data row; a negative handle means there is none.
		bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvWaren.FocusedRowHandle >= 0

		bbiClose.Enabled = pValue
		bbiExport.Enabled = pValue
		bbiPrintPreview.Enabled = pValue
		bbiAuswahl.Enabled = pValue And gvWaren.RowCount >= 0
		If pValue Then
			gvWaren.Focus()
		End If
	End Sub


End Class
