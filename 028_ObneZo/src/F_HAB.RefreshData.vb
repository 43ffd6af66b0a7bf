' Loads database rows into the grids, pickers and ribbon buttons of the F_HAB form and formats
' what the user sees of them. RefreshHabKopf is the header entry point: it refreshes the header
' controls, sets the three status checks from their dates, and then reloads the caption, the
' header documents and the survey assignment grid. Each grid refresh follows the same order: bind
' a DataTable, caption or hide each column, call ForceInitialize, then optionally focus the row
' whose ID matches a given id. The picker methods fill lookup lists, and the project and
' operation-number lists narrow to the selected order once one is chosen. IdHabKopf is the shared
' key, and every header-level query is bound to it.
Imports DevExpress.Utils.Tooltip
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraTab
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports WfpNGgen

Partial Public Class F_HAB
	Inherits RibbonForm

#Region "Methoden"

#Region "Aufbereitung Formular"
	''' <summary>
	''' Aufbereitung
	''' </summary>
	Private Sub EnableButtonsEUDR()
		' The EUDR ribbon group shows only when the outer tab is the data tab and its inner tab is
		' the EUDR page; both names are compared, so any other combination hides it.
		rpgEUDR.Visible = (xtcHAB.SelectedTabPage.Name = xtpHabdaten.Name And xtcHabdaten.SelectedTabPage.Name = xtpEUDR.Name)
		' The three EUDR buttons take their Enabled state from the edit button, while their
		' visibility follows the group, so a hidden group also hides its buttons.
		bbiEUDR_New.Enabled = bbiBearbeiten.Enabled
		bbiEUDR_Add.Enabled = bbiBearbeiten.Enabled
		bbiEUDR_Del.Enabled = bbiBearbeiten.Enabled
		bbiEUDR_Add.Visibility = If(rpgEUDR.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
		bbiEUDR_Del.Visibility = If(rpgEUDR.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
		bbiEUDR_New.Visibility = If(rpgEUDR.Visible, BarItemVisibility.Always, BarItemVisibility.Never)
	End Sub
#End Region
#Region "Aktuallisieren Formulardaten"
	''' <summary>
	''' Aktualisieren Form Kopfdaten
	''' </summary>
	Private Sub RefreshHabKopf()
		' Both header controls are refreshed first, because the checks below read the dates that
		' ucHabKopf holds after its refresh.
		ucHabKopf.RefreshData()
		'Aktualisieren Formular Auszahlungen u. UST_Rückforderung
		ucHabKopfFree.RefreshData()

		'Rinstellung Button Freigaben u. Abgeschlossen
		If xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Then
			' The flag is raised only for the three Checked assignments and cleared right after,
			' marking these changes as made in code.
			changedInCodeExc = True
			' A check is on whenever its date field is not empty, e.g. any release date turns on
			' the release check.
			bciFreigaben.Checked = ucHabKopf.ucdDatumFreigabe.Value <> ""
			bciGesperrt.Checked = ucHabKopf.ucdDatumGesperrt.Value <> ""
			bciAbgeschlossen.Checked = ucHabKopf.ucdDatumAbgeschl.Value <> ""
			changedInCodeExc = False
		End If
		' Caption, header documents and survey assignment are reloaded after the status checks,
		' with no row preselected in the assignment grid.
		RefreshCaption()
		RefreshHabKopfDoc()
		RefreshVermZuord()
	End Sub
	''' <summary>
	''' Aktualisieren Vermessung ZUordnung
	''' </summary>
	Private Sub RefreshVermZuord(Optional ByVal pSelId As Integer = 0)
		' Starts at 0, so the search below begins at the first row handle.
		Dim xRow As Integer

		'Datasource zuweisen
		gcVermZuord.DataSource = C_Data.Table("wfp_HAB_KOPF_KAT_ADRESS_HABART_SEL", {C_Data.ParBindInt32("pIdHabKopf", IdHabKopf)})

		'Formatierung des Datenraster
		With gvVermZuord
			' Only the address text and the kind column stay visible; every other column,
			' including ID, is hidden but still present for the row search.
			For i = 0 To .Columns.Count - 1
				Select Case .Columns(i).FieldName
					Case "T_KAT_ADRESS_LANG"
						.Columns(i).Caption = ColString.Item("727")
						.Columns(i).OptionsColumn.AllowEdit = False
					Case "ID_T_HABART"
						.Columns(i).Caption = ColString.Item("431")
						' The lookup prepends a row with ID 0 and empty texts so the cell can show
						' no kind; its LDNR is NULL, so on SQL Server it sorts first. Kinds
						' flagged UNZULASSIG are left out, and a missing flag counts as 0.
						.Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table("SELECT A.ID,A.KURZ AS '" & ColString.Item("431") & "',A.LANG AS '" & ColString.Item("442") & "' FROM (SELECT 0 AS ID, NULL AS KURZ, NULL AS LANG ,NULL AS LDNR UNION ALL SELECT ID,KURZ,LANG,LDNR FROM T_HABART WHERE ISNULL(UNZULASSIG,0) = 0) A ORDER BY LDNR"))
						.Columns(i).OptionsColumn.AllowEdit = True
					Case Else
						.Columns(i).Visible = False
				End Select
			Next i
		End With
		' ForceInitialize makes the view create its row handles now, so LocateByDisplayText below
		' works on the new source.
		gcVermZuord.ForceInitialize()
		gvVermZuord.OptionsSelection.EnableAppearanceFocusedCell = False

		If pSelId <> 0 Then
			' LocateByDisplayText returns Integer.MinValue, the invalid row handle, when no row's
			' ID matches, and focus is then left unchanged. A pSelId of 0 skips the search.
			xRow = gvVermZuord.LocateByDisplayText(xRow, gvVermZuord.Columns("ID"), pSelId)
			If xRow <> Integer.MinValue Then gvVermZuord.FocusedRowHandle = xRow
		End If
	End Sub
	''' <summary>
	''' Aktualisieren Los-Kopfdaten
	''' </summary>
	Private Sub RefreshHabLosKopf(pSelId As Integer)
		' Starts at 0, so the search begins at the first row handle.
		Dim xRow As Integer
		'Datatable generieren
		Dim xdt As DataTable = C_Data.Table("wfp_HAB_LOS_KOPF_SEL", {C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)})
		'mengenmäßige Aufstellung je Sortiment
		C_hab.AddHabArtSum(IdHabKopf, "LOS", xdt)

		'Datasource zuweisen
		gcLosdaten.DataSource = xdt

		'Formatierung des Datenrasters
		With gvLosdaten
			For i = 0 To .Columns.Count - 1
				' Captions and visibility of the lot columns are set by the shared helper, not
				' here.
				cl_ColumnCaptionHab.ColumnCaptionLos(.Columns(i))
			Next
		End With
		gcLosdaten.ForceInitialize()
		gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False

		If pSelId <> 0 Then
			xRow = gvLosdaten.LocateByDisplayText(xRow, gvLosdaten.Columns("ID"), pSelId)
			If xRow <> Integer.MinValue Then
				gvLosdaten.FocusedRowHandle = xRow
				' The handler is called directly with Nothing so the dependent refresh also runs
				' when the focus was already on that row and no change event fired.
				gvLosdaten_FocusedRowChanged(Nothing, Nothing)
			End If
		End If
	End Sub
	''' <summary>
	''' Formatierung der Spalten der Zertifikate
	''' </summary>
	Private Function ColumnCaptionHabZert(ByRef pGridColByRef As GridColumn, bolZertEK As Boolean) As Boolean
		' Returns True for a column it captions and False for one it hides, so callers can tell
		' shown columns from hidden ones.
		ColumnCaptionHabZert = True

		'Ins Read-Only versetzen
		If Not (pGridColByRef.FieldName = "PROZENT" And bolZertEK) Then
			C_GridDX.ColumnReadOnly(pGridColByRef)
		End If

		Select Case pGridColByRef.FieldName
			Case "ZERT_ART_KURZ"
				pGridColByRef.Caption = ColString.Item("33")
			Case "NUMMER"
				pGridColByRef.Caption = ColString.Item("34")
			Case "PROZENT"
				pGridColByRef.Caption = ColString.Item("1877")
				If bolZertEK = True Then pGridColByRef.ColumnEdit = C_GridDX.FormatColNum("##0.00")
			Case "DAT_VON"
				pGridColByRef.Caption = ColString.Item("196")
			Case "DAT_BIS"
				pGridColByRef.Caption = ColString.Item("197")
			Case "UNZULASSIG"
				pGridColByRef.Caption = ColString.Item("165")
			Case "BEMERKUNG"
				pGridColByRef.Caption = ColString.Item("1969")
			Case Else
				ColumnCaptionHabZert = False
				pGridColByRef.Visible = False
				pGridColByRef.OptionsColumn.ShowInCustomizationForm = False
		End Select
	End Function
	''' <summary>
	''' Aktuallisierung Holz data-Tabellen
	''' </summary>
	Private Sub RefreshHab(pSelID As Integer)
		Dim xRow As Integer  'Tagnummer innerhalb Grid
		Dim xHabArt As Integer  'ausgewählten Erfassungsart 
		' The kind is the Tag of the first checked button; if none is checked, xHabArt stays 0 and
		' is passed on as such.
		For i = 0 To lHabArt.Count - 1
			If lHabArt(i).Checked = True Then
				xHabArt = lHabArt(i).Tag
				Exit For
			End If
		Next

		Dim xdt As DataTable = C_hab.GetHDSDatasource(IdHabKopf, xHabArt)

		'Datasource zuweisen
		gcHabdaten.DataSource = xdt

		'ColoumsDefinition
		With gvHabdaten
			For i = 0 To .Columns.Count - 1
				cl_ColumnCaptionHab.ColumnCaptionHab(.Columns(i))
			Next
		End With

		'Refresh Tastenfeldes Holzart
		'Wenn die Ladortaten anzuzeigen sind, sollte die zugesette. Holzart angezeigt (unterlegt) werden
		RefresfHabArt()

		gcHabdaten.ForceInitialize()
		gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False

		If pSelID <> 0 Then
			xRow = gvHabdaten.LocateByDisplayText(xRow, gvHabdaten.Columns("ID"), pSelID)
			If xRow <> Integer.MinValue Then
				gvHabdaten.FocusedRowHandle = xRow
				' Called directly for the same reason as in the lot refresh: the dependent data
				' reloads even when the focus did not move.
				gvHabdaten_FocusedRowChanged(Nothing, Nothing)
			End If
		End If
	End Sub
	''' <summary>
	''' Aktualisierung der Zertifikat daten je EK u. VK
	''' </summary>
	Private Sub RefreshHabZertificate(ByVal SelID As Integer)
		' With no id given, the id of the focused data row is used; if no row is focused, 0 is
		' queried and both grids come back for id 0.
		If SelID = 0 AndAlso gvHabdaten.FocusedRowHandle >= 0 Then
			' Prefixing "0" keeps the text numeric when the ID is empty and leaves a number
			' unchanged, e.g. "42" becomes "042" and is converted to 42 for the Integer parameter.
			SelID = "0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString
		End If
		' Purchase and sale certificates are loaded from two separate queries with the same id,
		' each grid initialised right after binding.
		gcHabZertEK.DataSource = C_Data.Table("wfp_HAB_ZERT_EK_SEL", {C_Data.ParBindInt32("pID_HAB", SelID)})
		gcHabZertEK.ForceInitialize()
		gvHabZertEK.OptionsSelection.EnableAppearanceFocusedCell = False
		gcHabZertVK.DataSource = C_Data.Table("wfp_HAB_ZERT_VK_SEL", {C_Data.ParBindInt32("pID_HAB", SelID)})
		gcHabZertVK.ForceInitialize()
		gvHabZertVK.OptionsSelection.EnableAppearanceFocusedCell = False
	End Sub

	''' <summary>
	''' Aktualisierung der EUDR Daten
	''' </summary>
	Private Sub RefreshHabEUDR(SelID As Integer)
		' Falls back to the focused data row the same way as the certificate refresh, including
		' the "0" prefix for an empty ID.
		If SelID = 0 AndAlso gvHabdaten.FocusedRowHandle >= 0 Then
			SelID = "0" + gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString
		End If
		' ModuleId must be set before RefreshData, which reloads the control for that id.
		ucEudrDataEK.ModuleId = SelID
		ucEudrDataEK.RefreshData(0)
	End Sub
	''' <summary>
	''' Aktualisierung des Tastenfeldes der Los- u. Holzarten
	''' Zielsetzung:  Kopntrolle ob vorhanden bei Aufruf Form HabDaten_Sel
	''' </summary>
	Private Sub RefresfHabArt()
		' The button panel is rebuilt from the header key alone.
		C_hab.HabForm_RefreshHabArtButtons(IdHabKopf, lHabArt)
	End Sub
	''' <summary>
	''' Aktualisierung der Polterdaten
	''' </summary>
	Private Sub RefreshPolter(pSelId As Integer)
		ucTabPolter.RefreshData(pSelId)
	End Sub
	Private Sub RefreshPolter_Gmap()
		ucTabPolter.RefreshPolter_Gmap()
	End Sub
	''' <summary>
	''' Aktualisieren Habitat Datei
	''' </summary>
	Private Sub RefreshHabKopfDoc()
		'Datasource zuweisen
		gcKopfDoc.DataSource = C_Data.Table("wfp_HAB_KOPF_DOKUMENTE_SEL", {C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)})

		'Formatierung des Datenraster
		With gvKopfDoc
			' Only the document name stays visible; all other columns are hidden.
			For i = 0 To .Columns.Count - 1
				Select Case .Columns(i).FieldName
					Case "DOKUMENT"
						.Columns(i).Caption = ColString.Item("1111")
					Case Else
						.Columns(i).Visible = False
				End Select
			Next i
		End With
		gcKopfDoc.ForceInitialize()
		gvKopfDoc.OptionsSelection.EnableAppearanceFocusedCell = False
	End Sub
	''' <summary>
	''' Aktualisieren Los Datei
	''' </summary>
	Private Sub RefreshLosDoc(pIdHabLosKopf As String)
		' Focus is taken off all rows before the source is replaced, so no row of the old table
		' stays focused during the rebind.
		gvLosDoc.FocusInvalidRow()

		'Datasource zuweisen
		gcLosDoc.DataSource = C_Data.Table("wfp_HAB_LOS_KOPF_DOKUMENTE_SEL", {C_Data.ParBindInt32("ID_HAB_LOS_KOPF", "0" & pIdHabLosKopf)})

		'Formatierung des Datenraster
		With gvLosDoc
			For i = 0 To .Columns.Count - 1
				Select Case .Columns(i).FieldName
					Case "DOKUMENT"
						.Columns(i).Caption = ColString.Item("1111")
					Case Else
						.Columns(i).Visible = False
				End Select
			Next i
		End With
		gcLosDoc.ForceInitialize()
		gvLosDoc.OptionsSelection.EnableAppearanceFocusedCell = False
	End Sub
	''' <summary>
	''' Aktualisieren Hab Datei
	''' </summary>
	Private Sub RefreshHabDoc(pIdHab As String)
		gvHabDoc.FocusInvalidRow()

		'Datasource zuweisen
		gcHabDoc.DataSource = C_Data.Table("wfp_HAB_DOKUMENTE_SEL", {C_Data.ParBindInt32("ID_HAB", "0" & pIdHab)})

		'Formatierung des Datenraster
		With gvHabDoc
			For i = 0 To .Columns.Count - 1
				Select Case .Columns(i).FieldName
					Case "DOKUMENT"
						.Columns(i).Caption = ColString.Item("1111")
					Case Else
						.Columns(i).Visible = False
				End Select
			Next i
		End With
		gcHabDoc.ForceInitialize()
		gvHabDoc.OptionsSelection.EnableAppearanceFocusedCell = False
	End Sub

#End Region
#Region "Wertedatei füllen"
	''' <summary>
	''' Füllung aller Wertedatein die n Formular vorkommen
	''' </summary>
	Private Sub ValueData()
		' Each list query keeps only entries whose UNZULASSIG is 0 or NULL and sorts by LDNR; the
		' two delivery lists also filter on IST_VK for sale and IST_EK for purchase.
		ucHabKopf.ValueData()

		C_Comm.uchSQL(uchZugangsartLos, "SELECT T_ZUGANGSART.ID, T_ZUGANGSART.KURZ,T_ZUGANGSART.LANG  FROM T_ZUGANGSART WHERE ISNULL(T_ZUGANGSART.UNZULASSIG,0)=0 ORDER BY T_ZUGANGSART.LDNR")
		C_Comm.uchSQL(uchLieferartVkLos, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1 ORDER BY T_LIEFERART.LDNR")
		C_Comm.uchSQL(uchLieferartEkLos, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1 ORDER BY T_LIEFERART.LDNR")
		C_Comm.uchSQL(uchEinschlagsartLos, "SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ,T_EINSCHLAGSART.LANG  FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0)=0 ORDER BY T_EINSCHLAGSART.LDNR")
		C_Comm.uchSQL(uchRueckeartLos, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG  FROM T_RUECKEART WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 ORDER BY T_RUECKEART.LDNR")
		C_Comm.uchSQL(uchAbfuhrLos, "SELECT T_ABFUHR.ID, T_ABFUHR.KURZ,T_ABFUHR.LANG  FROM T_ABFUHR WHERE ISNULL(T_ABFUHR.UNZULASSIG,0)=0 ORDER BY T_ABFUHR.LDNR")

		C_Comm.uchSQL(uchProjektLos, "SELECT T_PROJEKT.ID, T_PROJEKT.KURZ, T_PROJEKT.LANG FROM T_PROJEKT WHERE ISNULL(T_PROJEKT.UNZULASSIG,0)=0 ORDER BY T_PROJEKT.LDNR")
		C_Comm.uchSQL(uchObjektLos, "SELECT T_OBJEKT.ID, T_OBJEKT.KURZ, T_OBJEKT.LANG, T_OBJEKT.BEMERKUNG FROM T_OBJEKT WHERE ISNULL(T_OBJEKT.UNZULASSIG,0)=0 ORDER BY T_OBJEKT.LDNR")
		C_Comm.uchSQL(uchHabart, "SELECT T_HABART.ID, T_HABART.KURZ, T_HABART.LANG FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0)=0 ORDER BY T_HABART.LDNR")
		C_Comm.uchSQL(uchErfassungsart, "SELECT T_ERFASSUNGSART.ID, T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG  FROM T_ERFASSUNGSART WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 ORDER BY T_ERFASSUNGSART.LDNR")
		C_Comm.uchSQL(uchFarbe, "SELECT T_FARBE.ID, T_FARBE.KURZ,T_FARBE.LANG  FROM T_FARBE WHERE ISNULL(T_FARBE.UNZULASSIG,0)=0 ORDER BY T_FARBE.LDNR")
		' The pile control fills its own lists between the header lists and the calamity lists.
		ucTabPolter.ValueData()

		C_Comm.uchSQL(uchKalamitat, "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG  FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR")
		C_Comm.uchSQL(uchNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG  FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")
	End Sub
	Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
		Dim xSql As String
		' Only orders without a close date are offered, further limited by the ACL fragment for
		' the header's AclID appended right after that condition.
		xSql = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG" &
					" FROM AUFTRAG_KOPF" &
					" WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & C_Selection.ACL("AUFTRAG_KOPF", ucHabKopf.AclID) &
					" ORDER BY AUFTRAG_KOPF.NUMMER"
		C_Comm.uchSQL(uchAuftrag_Kopf, xSql)
	End Sub
	Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged
		' Project and operation-number lists depend on the chosen order, so these five dependent
		' pickers re-check their values whenever the order changes.
		uchBetriebsNrHab.ValueCheck()
		uchObrinoMassnahme.ValueCheck()
		uchProjektHab.ValueCheck()
		uchKostentragerHab.ValueCheck()
		uchErlossGruppeHab.ValueCheck()
	End Sub
	Private Sub uchProjektHab_ValueDataSource() Handles uchProjektHab.ValueDataSource
		Dim xSql As String

		' Without an order, the full project list is shown, limited to rows with no ID_ACL or
		' matching the ACL condition.
		If uchAuftrag_Kopf.ValueID = "" Then
			xSql = "SELECT T_KLR_PROJEKT.ID, T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG" &
				" FROM T_KLR_PROJEKT" &
				" WHERE T_KLR_PROJEKT.UNZULASSIG = 0 AND (T_KLR_PROJEKT.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_PROJEKT", ucHabKopf.AclID), 6) & ")" &
				" ORDER BY T_KLR_PROJEKT.LDNR"
		Else
			xSql = "SELECT T_KLR_PROJEKT.ID,  T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG" &
					" FROM T_KLR_PROJEKT" &
					" INNER JOIN AUFTRAG_T_KLR_PROJEKT On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID" &
					" WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & CLng(Val(uchAuftrag_Kopf.ValueID)) & " AND T_KLR_PROJEKT.UNZULASSIG = 0" &
					" ORDER BY T_KLR_PROJEKT.LDNR"
		End If
		C_Comm.uchSQL(uchProjektHab, xSql)
	End Sub
	Private Sub uchProjektHab_ValueChanged() Handles uchProjektHab.ValueChanged
	End Sub
	Private Sub uchBetriebsNrHab_ValueDataSource() Handles uchBetriebsNrHab.ValueDataSource
		Dim xSql As String

		' Same two-way choice as the project list: with no order, all operation numbers allowed by
		' ACL are offered; with an order, only those linked to it.
		If uchAuftrag_Kopf.ValueID = "" Then
			xSql = "SELECT T_KLR_BETRIEBSNR.ID, T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG" &
				" FROM T_KLR_BETRIEBSNR" &
				" WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0 AND (T_KLR_BETRIEBSNR.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_BETRIEBSNR", ucHabKopf.AclID), 6) & ")" &
				" ORDER BY T_KLR_BETRIEBSNR.LDNR"
		Else
			xSql = "SELECT T_KLR_BETRIEBSNR.ID,  T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG" &
					" FROM T_KLR_BETRIEBSNR" &
					" INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID" &
					" WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & CLng(Val(uchAuftrag_Kopf.ValueID)) & " AND T_KLR_BETRIEBSNR.UNZULASSIG = 0" &
					" ORDER BY T_KLR_BETRIEBSNR.LDNR"
		End If
		C_Comm.uchSQL(uchBetriebsNrHab, xSql)
	End Sub
#End Region
#End Region
End Class
