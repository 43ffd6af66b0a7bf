' This control lists and edits the goods lines of one delivery note or acceptance note header in a
' DevExpress grid. The host sets TableName and Id_Kopf, then calls RefreshGrid, which loads
' caption texts into ColString, fetches the lines through the stored procedure picked by TableName
' into _dtSource, and sets caption, editor and visibility for each column. Edits go to _dtSource;
' AddArtikel appends a line from the catalog, and pressing Ctrl in the article column opens a
' catalog search that fills name and unit. ValidGrid checks MENGE and NUMMER on every row before
' SaveGrid writes the whole set back in one MERGE and renumbers ORDNUNG. ColString is filled only
' by RefreshGrid, so RefreshGrid must run before any validation.
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports JalviVia
Imports WfpLocCore
Imports DorlaVex
Imports LanviVo
Imports WfpNGgen
Imports SoltaRo
Imports CalneRio

Public Class ucBRIRIVO_GridWaren

#Region " Variablen "
	''' <summary>
	''' Header ID shared by all lines: it is the parameter of the select procedure, the ID_KOPF of
	''' rows added by AddArtikel, and the filter of every statement in SaveGrid.
	''' </summary>
	Private _IdKopf As Integer = 0					' KOPF.ID: Artikellieferung bei Rechnung, Angebot, Lieferschein
	''' <summary>
	''' Compared against JalveviaType.Lieferschein.Table and JalveviaType.Annahmeschein.Table; any
	''' other value loads no data and makes SaveGrid write nothing.
	''' </summary>
	Private _tableName As String = ""				' TABELLE : Rechnung, Angebot, Lieferschein

	''' <summary>
	''' Table bound to gcWaren; it stays Nothing until RefreshGrid has loaded one of the two known
	''' table types, and AddArtikel does nothing while it is Nothing.
	''' </summary>
	Private _dtSource As DataTable = Nothing									' Gefüllte Tabelle Source 
	''' <summary>
	''' Caption texts keyed by their number as a string, for example ColString("2547"), filled by
	''' RefreshGrid.
	''' </summary>
	Private ColString As Collection
#End Region
#Region " Properties "
	''' <summary>
	''' Hidden from designer serialization so the value is never written into form designer code; it
	''' is set at run time before RefreshGrid.
	''' </summary>
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public Property Id_Kopf() As Integer
		Get
			Return _IdKopf
		End Get
		Set(ByVal value As Integer)
			_IdKopf = value
		End Set
	End Property
	<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public Property TableName() As String
		Get
			Return _tableName
		End Get
		Set(ByVal value As String)
			_tableName = value
		End Set
	End Property

#End Region

	''' <summary>
	''' Every option is set to the negation of Value, so passing True turns off editing of the view
	''' and of the ID column that carries the delete button, and False turns it back on.
	''' </summary>
	Public Sub EnableButtons(ByVal Value As Boolean)
		gvWaren.OptionsBehavior.Editable = Not Value
		If gvWaren.Columns("ID") IsNot Nothing Then
			With gvWaren.Columns("ID")
				.OptionsColumn.AllowEdit = Not Value
				.OptionsColumn.AllowFocus = Not Value
				.OptionsColumn.ReadOnly = Not Value
			End With
		End If
	End Sub

	Public Sub RefreshGrid()
		' All caption numbers used in this method and in ValidDataRow are loaded in one call.
		ColString = C_Loc.LoadColString(0, "11,511,2547,2545,2695,2696," &
										"2698,735,4401,4402,575,685,734,696,698,728,3718", "")
		gcWaren.DataSource = Nothing
		' There is no Case Else, so for an unknown TableName _dtSource keeps whatever it held
		' before.
		Select Case TableName
			Case JalveviaType.Lieferschein.Table
				_dtSource = C_Data.Table("wfp_BRIRIVO_LIEFERSCHEIN_WAREN_SEL", {C_Data.ParBindInt32("pID_LIEFERSCHEIN", Id_Kopf)})
			Case JalveviaType.Annahmeschein.Table
				_dtSource = C_Data.Table("wfp_BRIRIVO_ANNAHMESCHEIN_WAREN_SEL", {C_Data.ParBindInt32("pID_ANNAHMESCHEIN", Id_Kopf)})
		End Select

		gcWaren.DataSource = _dtSource

		' Spalten Eigenschaften Setzen
		With gvWaren
			' The columns come from the procedure's result set; known fields get caption and
			' editor, every other field is hidden and left out of the customization form.
			For i As Integer = 0 To .Columns.Count - 1
				Select Case .Columns(i).FieldName
					Case "ID"
						.Columns(i).Caption = ColString("11")
						' The key column shows a delete button instead of the ID; a click runs
						' ButtonDeleteClick.
						.Columns(i).ColumnEdit = C_GridDX.FormatButtonEdit("DELETE", AddressOf ButtonDeleteClick)
						.Columns(i).OptionsColumn.AllowFocus = False
						.Columns(i).OptionsColumn.TabStop = False
					Case "ORDNUNG"
						.Columns(i).Caption = ColString("2545")
						C_GridDX.ColumnDisabled(.Columns(i))
					Case "NUMMER"
						.Columns(i).Caption = ColString("2695")				'Nummer
						.Columns(i).ColumnEdit = C_GridDX.FormatColText(10)
					Case "BEZEICHNUNG"
						.Columns(i).Caption = ColString("2696")				'Bezeichnung
						.Columns(i).ColumnEdit = C_GridDX.FormatColText(100)
					Case "MENGE"
						.Columns(i).Caption = ColString("2547")				'Menge
						.Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.000")
					Case "ID_T_ME"
						.Columns(i).Caption = ColString("511")
						' The unit lookup offers only permitted units, ordered by LDNR, and shows
						' KURZ while storing ID.
						Dim Sql As String = " SELECT T_ME.ID, T_ME.KURZ " &
											"  FROM T_ME " &
											" WHERE ISNULL(T_ME.UNZULASSIG, 0) = 0 " &
											" ORDER BY T_ME.LDNR "

						.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(Sql), "KURZ")
					Case "PREIS_EINH"
						.Columns(i).Caption = ColString("685")					' Preis
						.Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,###,##0.00")
					Case "ID_WARENKATALOG_NUR_INFO"
						.Columns(i).Caption = ColString("735")				'Artikel
						' The article list is limited by the ACL clause; "0" & ID_ACL lets an
						' empty value become 0, while 7 gives "07", which is 7.
						Dim dtArt As DataTable = C_Data.Table(" SELECT WARENKATALOG.ID, WARENKATALOG.NUMMER, " &
																		" CONVERT(nvarchar(15), WARENKATALOG.NUMMER ) + ' - ' + " &
																		" isnull(WARENKATALOG.LANG,WARENKATALOG.BEZEICHNUNG) LANG " &
																" FROM WARENKATALOG " &
																" LEFT JOIN ACL ON ACL.ID = WARENKATALOG.ID_ACL  " &
																" WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 " & C_Selection.ACL("WARENKATALOG", CInt("0" & C_SharedData.ID_ACL)) & " ORDER BY WARENKATALOG.LDNR, WARENKATALOG.NUMMER  ")
						' A blank row at the top of the lookup lets the article be left empty.
						Dim dRow As DataRow = dtArt.NewRow()
						dtArt.Rows.InsertAt(dRow, 0)
						Dim ColKat_Art As RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(dtArt, "LANG")
						.Columns(i).ColumnEdit = ColKat_Art

						' Verknüpfte Warenkatalog Felder
					Case "RECH_KOPF_KAT_ADR"			' Lieferant WARENKATALOG_NUR_INFO
						' The RECH_KOPF and RECH_WAREN columns are read-only information shown and
						' offered for customization only on delivery notes; on acceptance notes
						' they are hidden.
						.Columns(i).Caption = ColString("4401") & "-" & ColString("3718")
						C_GridDX.ColumnReadOnly(.Columns(i))
						.Columns(i).Visible = (TableName = JalveviaType.Lieferschein.Table)
						.Columns(i).OptionsColumn.ShowInCustomizationForm = (TableName = JalveviaType.Lieferschein.Table)
					Case "RECH_KOPF_NUMMER"			' Lieferant-Nummer in Glied Lieferant
						.Columns(i).Caption = ColString("4401") & "-" & ColString("696")
						C_GridDX.ColumnReadOnly(.Columns(i))
						If TableName <> JalveviaType.Lieferschein.Table Then .Columns(i).Visible = False
						.Columns(i).OptionsColumn.ShowInCustomizationForm = (TableName = JalveviaType.Lieferschein.Table)
					Case "RECH_KOPF_DATUM_RECH"			' Lieferschein und Datum in Glied Lieferant
						.Columns(i).Caption = ColString("4401") & "-" & ColString("698")
						C_GridDX.ColumnReadOnly(.Columns(i))
						If TableName <> JalveviaType.Lieferschein.Table Then .Columns(i).Visible = False
						.Columns(i).OptionsColumn.ShowInCustomizationForm = (TableName = JalveviaType.Lieferschein.Table)
					Case "RECH_KOPF_ADR_KURZBEZEICHNUNG"			' Kurzbezeichnung aus ADR
						.Columns(i).Caption = ColString("4401") & "-" & ColString("728")
						C_GridDX.ColumnReadOnly(.Columns(i))
						If TableName <> JalveviaType.Lieferschein.Table Then .Columns(i).Visible = False
						.Columns(i).OptionsColumn.ShowInCustomizationForm = (TableName = JalveviaType.Lieferschein.Table)
					Case "RECH_WAREN_PREIS_EINH"			' Artikel Preis aus WARENKATALOG_NUR_INFO
						.Columns(i).Caption = ColString("4402") & "-" & ColString("685")	' Preis Einh.
						C_GridDX.gvColumnFormat(.Columns(i), "0.00")
						C_GridDX.ColumnReadOnly(.Columns(i))
						If TableName <> JalveviaType.Lieferschein.Table Then .Columns(i).Visible = False
						.Columns(i).OptionsColumn.ShowInCustomizationForm = (TableName = JalveviaType.Lieferschein.Table)
					Case "RECH_WAREN_MENGE"			' Artikel Menge aus WARENKATALOG_NUR_INFO
						.Columns(i).Caption = ColString("4402") & "-" & ColString("575")	' Menge
						C_GridDX.gvColumnFormat(.Columns(i), "0.00")
						C_GridDX.ColumnReadOnly(.Columns(i))
						If TableName <> JalveviaType.Lieferschein.Table Then .Columns(i).Visible = False
						.Columns(i).OptionsColumn.ShowInCustomizationForm = (TableName = JalveviaType.Lieferschein.Table)
					Case "RECH_WAREN_PREIS"			' Artikel Preis aus WARENKATALOG_NUR_INFO
						.Columns(i).Caption = ColString("4402") & "-" & ColString("734")	' Preis
						C_GridDX.gvColumnFormat(.Columns(i), "0.00")
						C_GridDX.ColumnReadOnly(.Columns(i))
						If TableName <> JalveviaType.Lieferschein.Table Then .Columns(i).Visible = False
						.Columns(i).OptionsColumn.ShowInCustomizationForm = (TableName = JalveviaType.Lieferschein.Table)
					Case Else
						.Columns(i).Visible = False
						.Columns(i).OptionsColumn.ShowInCustomizationForm = False
				End Select
			Next
		End With
		gcWaren.ForceInitialize()
		gvWaren.OptionsSelection.EnableAppearanceFocusedCell = False

	End Sub

	''' <summary>
	''' CloseEditor commits a value still in the editor before checking; the loop stops at the first
	''' invalid row, whose column error is already set by ValidDataRow.
	''' </summary>
	Public Function ValidGrid() As Boolean
		Dim blnReturn As Boolean = True
		gvWaren.CloseEditor()
		For i As Integer = 0 To gvWaren.RowCount - 1
			' The visible index is turned into a row handle; rows that have no DataRow, such as
			' group rows, are skipped.
			Dim rowIndex As Integer = gvWaren.GetRowHandle(i)
			If gvWaren.GetDataRow(rowIndex) IsNot Nothing Then
				Dim rtrn As Boolean = ValidDataRow(rowIndex)
				If rtrn = False Then
					blnReturn = rtrn
					Exit For
				End If
			End If
		Next
		Return blnReturn
	End Function
	''' <summary>
	''' Returns True as Object when a line was added, False when no source is loaded or the catalog
	''' ID does not exist.
	''' </summary>
	Public Function AddArtikel(ID_Warenkatalog As Integer) As Object
		Dim oTypeOf As Object = False

		If _dtSource IsNot Nothing Then
			' The "0" prefix keeps the SQL valid for any integer; ID 25 gives "ID=025", which the
			' server reads as 25.
			Dim dtWK As DataTable = C_Data.Table("SELECT ID,BEZEICHNUNG,ID_T_ME FROM WARENKATALOG WHERE ID=0" & ID_Warenkatalog)
			If dtWK.Rows.Count > 0 Then
				Dim dRow As DataRow = _dtSource.NewRow()
				dRow("ID_KOPF") = Id_Kopf
				' ORDNUNG and NUMMER both become the next position; with 3 lines loaded the new
				' line gets 4. The ID stays empty until the database assigns it.
				dRow("ORDNUNG") = _dtSource.Rows.Count + 1
				dRow("NUMMER") = _dtSource.Rows.Count + 1
				dRow("BEZEICHNUNG") = dtWK.Rows(0)("BEZEICHNUNG")
				dRow("ID_T_ME") = dtWK.Rows(0)("ID_T_ME")
				dRow("ID_WARENKATALOG_NUR_INFO") = ID_Warenkatalog

				_dtSource.Rows.Add(dRow)
				gvWaren.RefreshData()
				oTypeOf = True
			Else
				dtWK = Nothing
			End If
		End If

		Return oTypeOf

	End Function

	''' <summary>
	''' sTable stays empty for an unknown TableName, and then nothing is written.
	''' </summary>
	Public Sub SaveGrid()
		Dim sTable As String = ""
		Dim sSearchCol As String = ""
		Select Case TableName
			Case JalveviaType.Lieferschein.Table
				sTable = "LIEFERSCHEIN_WAREN"
				sSearchCol = "ID_LIEFERSCHEIN"
			Case JalveviaType.Annahmeschein.Table
				sTable = "ANNAHMESCHEIN_WAREN"
				sSearchCol = "ID_ANNAHMESCHEIN"
		End Select

		If sTable <> "" Then
			' An empty grid means the header has no lines, so all its stored lines are deleted and
			' the MERGE is skipped.
			If gvWaren.DataRowCount = 0 Then
				C_Data.Table("DELETE FROM " & sTable & " WHERE " & sSearchCol & " = " & Id_Kopf)
				Exit Sub
			End If

			Dim rows As New List(Of String)()
			For rowIndex As Integer = 0 To gvWaren.RowCount - 1
				Dim rowHandle As Integer = gvWaren.GetRowHandle(rowIndex)
				If gvWaren.GetDataRow(rowHandle) IsNot Nothing Then
					' Each row becomes a SELECT of literals. The "0" prefix turns an empty ID of a
					' new row into 0, which never matches a stored row, so it is inserted. Text is
					' quoted with apostrophes doubled, decimal commas become points (1,5 becomes
					' 1.5), and empty values become NULL.
					rows.Add("SELECT 0" & gvWaren.GetRowCellValue(rowHandle, "ID").ToString() & " ID," &
						 Id_Kopf & " ID_KOPF," &
						 If(gvWaren.GetRowCellValue(rowHandle, "NUMMER").ToString() = "", "NULL", "'" & Replace(gvWaren.GetRowCellValue(rowHandle, "NUMMER").ToString(), "'", "''") & "'") & " NUMMER," &
						 If(gvWaren.GetRowCellValue(rowHandle, "BEZEICHNUNG").ToString() = "", "NULL", "'" & Replace(gvWaren.GetRowCellValue(rowHandle, "BEZEICHNUNG").ToString(), "'", "''") & "'") & " BEZEICHNUNG," &
						 If(gvWaren.GetRowCellValue(rowHandle, "MENGE").ToString() = "", "NULL", Replace(gvWaren.GetRowCellValue(rowHandle, "MENGE").ToString(), ",", ".")) & " MENGE," &
						 If(gvWaren.GetRowCellValue(rowHandle, "PREIS_EINH").ToString() = "", "NULL", Replace(gvWaren.GetRowCellValue(rowHandle, "PREIS_EINH").ToString(), ",", ".")) & " PREIS_EINH," &
						 If(gvWaren.GetRowCellValue(rowHandle, "ID_T_ME").ToString() = "", "NULL", Replace(gvWaren.GetRowCellValue(rowHandle, "ID_T_ME").ToString(), ",", ".")) & " ID_T_ME," &
						 If(gvWaren.GetRowCellValue(rowHandle, "ID_WARENKATALOG_NUR_INFO").ToString() = "", "NULL", Replace(gvWaren.GetRowCellValue(rowHandle, "ID_WARENKATALOG_NUR_INFO").ToString(), ",", ".")) & " ID_WARENKATALOG_NUR_INFO," &
						 String.Format("{0} ID_ACL,{1} ID_USERS, {1} ID_USERS_ANDERUNG, {2} DATUM, {2} DATUM_ANDERUNG   ", C_SharedData.ID_ACL, C_SharedData.ID_User, "GETDATE()"))
				End If
			Next

			' The MERGE targets a CTE holding only this header's lines, with sSearchCol aliased as
			' ID_KOPF so one statement fits both tables. Matching IDs are updated, new rows
			' inserted, and stored lines missing from the grid deleted, so the grid must hold the
			' complete set.
			If rows.Count > 0 Then
				'Join rows
				Dim UnionString As String = String.Join(" UNION ALL ", rows.ToList())
				' Ein Datensatz Löscht den GANZEN Stapel, davor Lieferant Anpassen
				C_Data.ExecuteSQL(" WITH T AS ( SELECT  ID, " & sSearchCol & " ID_KOPF , NUMMER, BEZEICHNUNG,MENGE,PREIS_EINH,ID_T_ME,ID_WARENKATALOG_NUR_INFO ,ID_ACL,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG " &
															" FROM " & sTable & " WHERE " & sSearchCol & "=0" & Id_Kopf & " ) " &
													" MERGE T AS target" &
													" USING ( " & UnionString & " ) AS Source " &
													"  ON (target.ID_KOPF = Source.ID_KOPF AND target.ID = Source.ID ) " &
													" WHEN NOT MATCHED BY target THEN " &
													" INSERT ( ID_KOPF , NUMMER, BEZEICHNUNG,MENGE,PREIS_EINH,ID_T_ME,ID_WARENKATALOG_NUR_INFO ,ID_ACL,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG )" &
													" VALUES ( ID_KOPF, NUMMER, BEZEICHNUNG,MENGE,PREIS_EINH,ID_T_ME,ID_WARENKATALOG_NUR_INFO,ID_ACL,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG  ) " &
													" WHEN MATCHED  THEN " &
													" UPDATE SET target.NUMMER = Source.NUMMER , target.BEZEICHNUNG = Source.BEZEICHNUNG , target.MENGE = Source.MENGE , target.PREIS_EINH = Source.PREIS_EINH , target.ID_T_ME = Source.ID_T_ME , target.ID_WARENKATALOG_NUR_INFO = Source.ID_WARENKATALOG_NUR_INFO ,target.ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", target.DATUM_ANDERUNG = GETDATE() " &
													" WHEN NOT MATCHED BY Source  THEN  " &
													" DELETE; ")

				' ORDNUNG is renumbered 1..n by ID first, then old ORDNUNG; lines with IDs 12, 15
				' and 20 get 1, 2 and 3. vbTab serves only as whitespace between SQL parts.
				C_Data.ExecuteSQL("UPDATE  " & sTable & " SET  ORDNUNG= A.ROWNUM " &
					" FROM " & sTable & " W " &
					" INNER JOIN ( SELECT row_number() OVER ( ORDER BY LW.ID, LW.ORDNUNG  ) AS ROWNUM, LW.ID" & vbTab &
					"FROM " & sTable & " LW" & vbTab & "WHERE " & sSearchCol & " = 0" & Id_Kopf & ") A ON W.ID = a.ID   WHERE W." & sSearchCol & " =0" & Id_Kopf)
			End If
		End If

	End Sub

	''' <summary>
	''' Acts only while the view is editable and returns True when it did. Deleting removes the row
	''' from the view and from _dtSource; the database changes only at SaveGrid.
	''' </summary>
	Private Function ButtonDeleteClick() As Object
		Dim oTypeOf As Object = False
		If gvWaren.OptionsBehavior.Editable Then
			' A negative handle is the new item row, which has no stored data, so its pending
			' input is discarded instead.
			If gvWaren.FocusedRowHandle < 0 Then
				' Neuzeile -> Abbrechen
				gvWaren.CloseEditor()
				gvWaren.CancelUpdateCurrentRow()

				oTypeOf = True
			Else
				' eintrag löschen
				gvWaren.DeleteRow(gvWaren.FocusedRowHandle)
				oTypeOf = True
			End If

		End If
		Return oTypeOf

	End Function

	''' <summary>
	''' Only MENGE and NUMMER are required. Nothing, an empty string and DBNull (whose ToString is
	''' empty) all fail; the first failure sets the column error with text 2698 and ends the check.
	''' </summary>
	Private Function ValidDataRow(ByVal rowIndex As Integer) As Boolean
		Dim blnReturn As Boolean = True

		For ColPos As Integer = 0 To gvWaren.Columns.Count - 1
			Select Case gvWaren.Columns(ColPos).FieldName
				Case "MENGE", "NUMMER"
					If gvWaren.GetRowCellValue(rowIndex, gvWaren.Columns(ColPos).FieldName) Is Nothing OrElse _
							gvWaren.GetRowCellValue(rowIndex, gvWaren.Columns(ColPos).FieldName).ToString() = "" Then
						gvWaren.SetColumnError(gvWaren.Columns(ColPos), ColString("2698"))
						blnReturn = False
						Exit For
					End If

			End Select
		Next

		Return blnReturn

	End Function

	''' <summary>
	''' The grid's own error message is suppressed; the error text comes from SetColumnError in
	''' ValidDataRow.
	''' </summary>
	Private Sub gvWaren_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvWaren.InvalidRowException
		e.ExceptionMode = ExceptionMode.NoAction
	End Sub
	Private Sub gvWaren_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvWaren.ValidateRow
		' An invalid row cannot be left until MENGE and NUMMER are filled.
		e.Valid = ValidDataRow(e.RowHandle)
	End Sub

	Private Sub gvWaren_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvWaren.CellValueChanged
		Select Case e.Column.FieldName
			Case "MENGE"
				' Committing the row right after a quantity change runs ValidateRow at once.
				gvWaren.UpdateCurrentRow()
		End Select

	End Sub

	Private Sub gcWaren_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcWaren.ProcessGridKey
		' Pressing Ctrl in the article column of an editable view opens the catalog search.
		If (e.KeyCode = System.Windows.Forms.Keys.ControlKey) AndAlso
			(e.Control = True) AndAlso gvWaren.Editable AndAlso gvWaren.FocusedColumn.FieldName = "ID_WARENKATALOG_NUR_INFO" Then

			Dim sArticelNr As String = ""
			' The new item row has a negative handle and no DataRow, so the search then starts
			' without a preselected article.
			If gvWaren.FocusedRowHandle >= 0 Then
				sArticelNr = gvWaren.GetDataRow(gvWaren.FocusedRowHandle)("ID_WARENKATALOG_NUR_INFO").ToString
			End If

			' The user's ACL is the default; the header's ID_ACL_ORG replaces it when set.
			Dim Id_Acl As Integer = C_SharedData.ID_ACL

			Select Case TableName
				Case JalveviaType.Lieferschein.Table
					Dim dtKopf As DataTable = C_Data.Table("SELECT ID_ACL_ORG FROM LIEFERSCHEIN WHERE ID = " & Id_Kopf)
					If dtKopf.Rows.Count > 0 AndAlso Not IsDBNull(dtKopf.Rows(0)(0)) Then Id_Acl = dtKopf.Rows(0)(0)
					dtKopf = Nothing
				Case JalveviaType.Annahmeschein.Table
					Dim dtKopf As DataTable = C_Data.Table("SELECT ID_ACL_ORG FROM ANNAHMESCHEIN WHERE ID = " & Id_Kopf)
					If dtKopf.Rows.Count > 0 AndAlso Not IsDBNull(dtKopf.Rows(0)(0)) Then Id_Acl = dtKopf.Rows(0)(0)
					dtKopf = Nothing
			End Select

			Dim [Rechte] As Boolean = New F_WarenKatalog_Suchen().Run(True, Id_Acl, sArticelNr, 0)

			' The row is filled only when the search returns True and sArticelNr holds a positive
			' number afterwards; "0" & sArticelNr turns an empty string into 0.
			If [Rechte] AndAlso CInt("0" & sArticelNr) > 0 Then
				Dim dtWK As DataTable = C_Data.Table("SELECT ID,BEZEICHNUNG,ID_T_ME FROM WARENKATALOG WHERE ID=0" & sArticelNr)
				If dtWK.Rows.Count > 0 Then
					' Name and unit are copied from the catalog before the article ID goes into
					' the focused column, then the row is redrawn.
					gvWaren.SetRowCellValue(gvWaren.FocusedRowHandle, "BEZEICHNUNG", dtWK.Rows(0)("BEZEICHNUNG"))
					gvWaren.SetRowCellValue(gvWaren.FocusedRowHandle, "ID_T_ME", dtWK.Rows(0)("ID_T_ME"))
					gvWaren.SetRowCellValue(gvWaren.FocusedRowHandle, gvWaren.FocusedColumn, CInt(sArticelNr))
					gvWaren.RefreshRow(gvWaren.FocusedRowHandle)
				End If
				dtWK = Nothing
			End If
		End If

	End Sub
End Class
