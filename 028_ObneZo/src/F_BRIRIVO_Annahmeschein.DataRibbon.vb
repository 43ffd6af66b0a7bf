' Drives the ribbon of the Annahmeschein form, switching between a view mode and an edit mode and
' sending each action to the user controls for the header (ucControlsAN), the detail rows
' (ucControlsDetail), the certificates (ucZert), EUDR and the logistics status.
' EnableButtons(True) sets view mode and EnableButtons(False) sets edit mode. Because Save is
' enabled exactly in edit mode, the click, save-and-close and closing handlers read
' bbiSpeichern.Enabled as the "edit in progress" flag. IdAnnahmeSchein is shared state: 0 means a
' slip that is not saved yet, and a header save replaces it with the id returned by ucControlsAN.
' bolChange records that data changed and is passed to the MDI deregistration when the form
' closes.
Imports DevExpress.XtraBars
Imports Microsoft.Data.SqlClient

Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports SoltaRo
Imports CalneRio


Partial Public Class F_BRIRIVO_Annahmeschein
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Common"

	''' <summary>
	''' pValue True shows the browse state and False the edit state. The enabled flags depend on
	''' both pValue and the selected outer page (xtcData) and inner page (xtcAnnahmeschein), so this
	''' must be called again after every tab switch, save or cancel.
	''' </summary>
	Private Sub EnableButtons(ByVal pValue As Boolean)
		'Local Parameter
		'******************************************************************************
		'Beschreibung: Buttons und Ribbons freigeben bzw. sperren
		'Parameter   : 
		'Ergebnis    :
		'******************************************************************************
#Region "Local Parameter"
		Dim a As Integer
		Dim b As Integer
#End Region 'Local Parameter


		'UserControls EnableButtons
		ucControlsAN.EnableButtons(pValue)
		ucControlsDetail.EnableButtons(pValue)
		ucZert.EnableButtons(pValue)

		'RibbonButtons
		bbiBearbeiten.Enabled = pValue And Not bolReadonly And
			((xtcData.SelectedTabPage Is xtpAnnahmeschein) And
				((xtcAnnahmeschein.SelectedTabPage Is xtpKopf) Or (xtcAnnahmeschein.SelectedTabPage Is xtpDetail)) Or
			 xtcData.SelectedTabPage Is xtpZert)

		' bbiBearbeiten, set just above, is enabled only in view mode on a writable form, and only
		' on the header or detail tab of the slip page or on the certificate page; in VB the Or
		' between those cases is evaluated after the And inside the inner parentheses.
		bbiNeu.Enabled = pValue And Not bolReadonly
		' Delete also needs a focused detail row; negative handles mean no data row is focused.
		bbiLoschen.Enabled = pValue And Not bolReadonly And ucControlsDetail.GridFocusedRowHandle >= 0
		' Save, save-and-close and cancel are the exact inverse of pValue, so they are live only
		' while editing.
		bbiSpeichern.Enabled = Not pValue
		bbiSpeichernClose.Enabled = Not pValue
		bbiAbbrechen.Enabled = Not pValue
		bbiClose.Enabled = pValue
		bbiExport.Enabled = pValue
		' Print, preview, cancel-slip, send and template buttons copy the Edit button's state and
		' therefore share all its page and read-only conditions.
		bbiDruck.Enabled = bbiBearbeiten.Enabled
		bbiReportPreview.Enabled = bbiBearbeiten.Enabled
		bbiStorno.Enabled = bbiBearbeiten.Enabled
		bbiSenden.Enabled = bbiBearbeiten.Enabled
		bbiCreateVorlage.Enabled = bbiBearbeiten.Enabled

		bbiUp.Enabled = pValue And Not bolReadonly
		bbiDown.Enabled = pValue And Not bolReadonly

		' Image delete and export need a focused image row; export stays possible on a read-only
		' form.
		bbiBildDel.Enabled = (pValue And Not bolReadonly) AndAlso (Not gvBilder.FocusedRowHandle < 0)
		bbiBildExport.Enabled = pValue AndAlso (Not gvBilder.FocusedRowHandle < 0)

		' Adding articles follows Save, so it is only possible during an edit.
		bbiAddArtikel.Enabled = bbiSpeichern.Enabled

		'EUDR
		bbiEUDR_New.Enabled = (pValue And (Not bciStorniert.Checked) And Not bolReadonly And (Not IdAnnahmeSchein = 0))
		bbiEUDR_Add.Enabled = (pValue And (Not bciStorniert.Checked) And Not bolReadonly And (Not IdAnnahmeSchein = 0))
		bbiEUDR_Del.Enabled = (pValue And (Not bciStorniert.Checked) And Not bolReadonly And (Not IdAnnahmeSchein = 0))
		ucEudrData.EnableButtons(pValue)

		'Logistikstatus
		ucLogistikStatus.EnableButtons(pValue)

		'Dokumentrepository Ribbongroup
		rpgDokumenten.Visible = (xtpAnnahmeschein.Name = xtcData.SelectedTabPage.Name) AndAlso (xtcAnnahmeschein.SelectedTabPage Is xtpKopf)
		bbiDocNeu.Enabled = bbiBearbeiten.Enabled
		bbiDocOpen.Enabled = pValue
		bbiDocLoschen.Enabled = bbiBearbeiten.Enabled

		'Special Aktionen
		For a = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
			' Every item in the special-actions group whose name starts with "bbi" or "bsi" is
			' hidden here on each call; items with other prefixes keep their visibility.
			If Microsoft.VisualBasic.Left(rpgSpecialAktionen.ItemLinks(a).Item.Name, 3) = "bbi" Then
				CType(rpgSpecialAktionen.ItemLinks(a).Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
			ElseIf Microsoft.VisualBasic.Left(rpgSpecialAktionen.ItemLinks(a).Item.Name, 3) = "bsi" Then
				CType(rpgSpecialAktionen.ItemLinks(a).Item, DevExpress.XtraBars.BarSubItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
			End If
		Next

		'Tabpages
		For b = 0 To xtcData.TabPages.Count - 1
			' While editing, every top-level page except the current one is disabled, so the user
			' cannot leave the page being edited; the current page is skipped so it stays usable.
			If xtcData.SelectedTabPageIndex <> b Then
				xtcData.TabPages(b).PageEnabled = pValue
			End If
		Next

		' Only the slip page and the image page get extra handling; other pages keep the
		' visibilities set earlier.
		Select Case xtcData.SelectedTabPage.Name
			Case xtpAnnahmeschein.Name
				' The same locking is applied to the inner tabs of the slip page. Grid export is
				' shown only on its detail tab.
				For b = 0 To xtcAnnahmeschein.TabPages.Count - 1
					If xtcAnnahmeschein.SelectedTabPageIndex <> b Then
						xtcAnnahmeschein.TabPages(b).PageEnabled = pValue
					End If
				Next
				bbiExport.Visibility = If(xtcAnnahmeschein.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
			' On the image page the two image buttons become visible; nothing in this method hides
			' them again on other pages.
			Case xtpBild.Name
				bbiBildDel.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
				bbiBildExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
		End Select


		'Ribbongroup
		rpgAktionen.Visible = (xtpAnnahmeschein.Name = xtcData.SelectedTabPage.Name) Or (xtcData.SelectedTabPage Is xtpZert)
		rpgDruck.Visible = (xtpAnnahmeschein.Name = xtcData.SelectedTabPage.Name)

		'Ribbonbuttons sichtbar machen
		bbiNeu.Visibility = If(xtcData.SelectedTabPage Is xtpAnnahmeschein And xtcAnnahmeschein.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
		' Delete is visible only when the detail tab has a focused row, matching the enabled rule
		' above.
		bbiLoschen.Visibility = If(xtcData.SelectedTabPage Is xtpAnnahmeschein And xtcAnnahmeschein.SelectedTabPage Is xtpDetail And ucControlsDetail.GridFocusedRowHandle >= 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
		bbiUp.Visibility = If(xtcData.SelectedTabPage Is xtpAnnahmeschein And xtcAnnahmeschein.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
		bbiDown.Visibility = If(xtcData.SelectedTabPage Is xtpAnnahmeschein And xtcAnnahmeschein.SelectedTabPage Is xtpDetail, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
		bbiAddArtikel.Visibility = If(xtcData.SelectedTabPage Is xtpAnnahmeschein And xtcAnnahmeschein.SelectedTabPage Is xtpKopf, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

		bbiSenden.Visibility = If(xtcData.SelectedTabPage Is xtpAnnahmeschein, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
		bbiStorno.Visibility = If(xtcData.SelectedTabPage Is xtpAnnahmeschein, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
		bbiCreateVorlage.Visibility = If(xtcData.SelectedTabPage Is xtpAnnahmeschein, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

		' These ribbon groups are shown or hidden from the selected outer page only, whatever
		' pValue is.
		rpgSpecialAktionen.Visible = (xtpAnnahmeschein.Name = xtcData.SelectedTabPage.Name) Or (xtpBild.Name = xtcData.SelectedTabPage.Name)
		rpgEUDR.Visible = (xtpEUDR.Name = xtcData.SelectedTabPage.Name)
		rpWeitereFunktionen.Visible = (xtpAnnahmeschein.Name = xtcData.SelectedTabPage.Name) Or (xtpStatus.Name = xtcData.SelectedTabPage.Name)

		'Focus 
		If pValue Then rcAN.Focus()

		'Focus Annahmeschein kopf
		If IdAnnahmeSchein = 0 Then ucControlsAN.uctANNr.Focus()
	End Sub

	''' <summary>
	''' Reloads the header controls, then reads the slip row for IdAnnahmeSchein only to set the
	''' cancelled check item. For id 0 no row exists, so a blank new row is used; its DATUM_STORNO
	''' is DBNull unless the column has a default, which leaves the slip shown as not cancelled.
	''' </summary>
	Private Sub RefreshData()
		'Local Parameter
		'******************************************************************************
		' Beschreibung: RefreshData der Controls mit DB Daten
		'    Parameter:
		'      Ergebnis:
		'  Exceptions :
		'******************************************************************************
#Region "Local Parmameter"
		Dim rowMain As DataRow
		Dim DBTable As DataTable
#End Region

		rowMain = ucControlsAN.RefreshData()

		DBTable = C_Data.Table("midetor_BRIRIVO_ANNAHMESCHEIN_SEL", New SqlParameter() {C_Data.ParBindInt32("pID_ANNAHMESCHEIN", IdAnnahmeSchein)})

		If DBTable.Rows.Count = 0 Then 'keine Datensatz vorhanden
			rowMain = DBTable.NewRow
		Else
			rowMain = DBTable.Rows(0)
		End If

		DBTable = Nothing

		bciStorniert.Checked = Not IsDBNull(rowMain.Item("DATUM_STORNO"))
	End Sub


	''' <summary>
	''' Binds the pictures stored for this slip, filtered by the Annahmeschein table name. It keeps
	''' only the status and date columns visible and then focuses the row whose ID equals SelID.
	''' </summary>
	Private Sub RefreshBilder(SelID As Integer)
		'Local Parmameter
		'******************************************************************************
		' Beschreibung: Daten für die Grids anzeigen
		'    Parameter:
		'      Ergebnis:
		'   Exceptions:
		'******************************************************************************
#Region "Local Parmameter"
		Dim intSel As Integer
#End Region

		'Datensätz abrufen
		gvBilder.FocusInvalidRow()
		' Focus is moved off any row just before the new data source replaces the rows.
		gcBilder.DataSource = C_Data.Table("midetor_BRIRIVO_JALVEVIA_PICTURE_SEL", New SqlParameter() {C_Data.ParBindInt32("pID_KOPF", IdAnnahmeSchein),
																									C_Data.ParBindNVarCh("pTABLE", 50, JalveviaType.Annahmeschein.Table)})

		'add ColumnCaption
		With gvBilder
			For i = 0 To .Columns.Count - 1
				Select Case .Columns(i).FieldName
					Case "STATUS_GER"
						.Columns(i).Caption = ColString.Item("2249")
					Case "DATUM_BILDER"
						.Columns(i).Caption = ColString.Item("2250")
						C_GridDX.gvColumnFormat(.Columns(i), "dd.MM.yyyy hh:mi:ss")
					Case Else
						.Columns(i).Visible = False
				End Select
			Next i
		End With

		' Grouping is removed and the grid is initialised before locating, so the returned handle
		' points to a data row in the freshly bound data.
		gvBilder.ClearGrouping()
		gcBilder.ForceInitialize()

		gvBilder.OptionsSelection.EnableAppearanceFocusedCell = False

		'Datensatz selektieren
		If Not SelID = Nothing Then
			' A SelID of 0 equals Nothing, so no row is selected. intSel is still 0 here, so the
			' search starts at the first row, and Integer.MinValue signals that no row matched.
			intSel = gvBilder.LocateByDisplayText(intSel, gvBilder.Columns!ID, SelID)
			If Not intSel = Integer.MinValue Then
				gvBilder.FocusedRowHandle = intSel
			End If
		End If
	End Sub

	Private Sub RefreshGrid(ByVal selID As Integer)
		ucControlsDetail.RefreshGrid(selID)
	End Sub

	Private Sub ValueData()
		ucControlsAN.ValueData()
		ucControlsDetail.ValueData()
	End Sub

	''' <summary>
	''' Enters edit mode for the current page. It clears the "NEW" marker that bbiNeu sets in
	''' bbiNeu.Tag. On the detail tab a focused row is required; without one a message is shown and
	''' the form stays in view mode.
	''' </summary>
	Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
		bbiNeu.Tag = ""

		If bolReadonly Then
			C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
			Exit Sub
		End If

		If xtcData.SelectedTabPage Is xtpAnnahmeschein Then
			If xtcAnnahmeschein.SelectedTabPage Is xtpKopf Then
				EnableButtons(False)
				'Focus setzen
				ucControlsAN.uctANNr.Focus()
			ElseIf xtcAnnahmeschein.SelectedTabPage Is xtpDetail Then
				Dim gridRowSelected As Boolean = False

				If xtcData.SelectedTabPage Is xtpAnnahmeschein AndAlso xtcAnnahmeschein.SelectedTabPage Is xtpDetail Then
					If ucControlsDetail.GridFocusedRowHandle >= 0 Then
						gridRowSelected = True
					End If
				End If

				If Not gridRowSelected Then
					C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
					Exit Sub
				End If

				EnableButtons(False)

				'Focus setzen
				ucControlsDetail.uchDetailTransportmittel.Focus() 'Transportmittel Detail

			End If
		ElseIf xtcData.SelectedTabPage Is xtpZert Then
			EnableButtons(False)
		End If
	End Sub

	''' <summary>
	''' Starts a new detail row in edit mode and marks bbiNeu.Tag with "NEW" so this case can be
	''' told apart from editing an existing row.
	''' </summary>
	Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

		If bolReadonly Then
			C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
			Exit Sub
		End If

		EnableButtons(False)
		bbiNeu.Tag = "NEW"

		ucControlsDetail.EditNewRow()
	End Sub

	''' <summary>
	''' Saves according to the selected page. Any failed check or save leaves the form in edit mode
	''' by exiting before bolChange and EnableButtons(True).
	''' </summary>
	Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
		'Local Parmameter
		'******************************************************************************
		' Beschreibung: Annahmeschein speichern
		'    Parameter:
		'      Ergebnis:
		'   Exceptions:
		'******************************************************************************
#Region "Local Parmameter"
		Dim bolInsert As Boolean
		Dim status As Integer
#End Region

		Select Case xtcData.SelectedTabPage.Name
			Case xtpAnnahmeschein.Name
				If xtcAnnahmeschein.SelectedTabPage Is xtpKopf Then
					If Not ucControlsAN.CheckData() Then Exit Sub

					' bolInsert must be taken before SaveData replaces the id. For example, a new
					' slip has id 0, so bolInsert is True; SaveData then returns, say, 57. That id
					' is passed to every child control so their later loads and saves use the new
					' header.
					bolInsert = (IdAnnahmeSchein = 0)

					'Daten speichern
					IdAnnahmeSchein = ucControlsAN.SaveData()

					'Id_Kopf BZU die UserControls übergeben
					ucControlsDetail.ID_Kopf = IdAnnahmeSchein
					ucLogistikStatus.Id_Kopf = IdAnnahmeSchein
					ucEudrData.ModuleId = IdAnnahmeSchein
					ucZert.Id_Kopf = IdAnnahmeSchein

					'Data aufbereiten
					RefreshData()

					' Once the header is reloaded, the detail row handler, the logistics status
					' and the certificate grid are refreshed against the new id.
					ucControlsDetail.GridRowHandleChanged()
					RefreshStatus()
					ucZert.RefreshGrid()
				ElseIf xtcAnnahmeschein.SelectedTabPage Is xtpDetail Then
					' Save_Detail already restores view mode and reloads the grid; on failure the
					' edit stays open.
					If Not Save_Detail() Then Exit Sub
				End If
			Case xtpZert.Name
				If Not ucZert.SaveGrid() Then Exit Sub
		End Select
		'Change aktiv setzen
		bolChange = True

		'Ribbons und Buttons ändern
		EnableButtons(True)

		'wenn im Kopf noch keine ankunft vorhanden ist, welche aufgrund des sequenzen Speichervorgangs nicht vorhanden sein kann, 
		'wird mittels postitionierung noch einmal (super)schnell in die Detaildaten gesprungen um dort die Ankunft zu speichern
		If xtcData.SelectedTabPage Is xtpAnnahmeschein AndAlso xtcAnnahmeschein.SelectedTabPage Is xtpKopf AndAlso ucControlsDetail.GridRowCount = 0 Then
			' This path ends with Exit Sub, so the JALVEVIA update below is skipped after the
			' first header save. bolInsert is local, so when the first detail row is saved next,
			' bolInsert is False and the missing entry alone gives status 10. EnableButtons(True)
			' runs after the tab switch so the ribbon matches the detail tab before New is
			' clicked.
			xtcData.SelectedTabPage = xtpAnnahmeschein
			xtcAnnahmeschein.SelectedTabPage = xtpDetail
			EnableButtons(True)
			bbiNeu.PerformClick()
			Exit Sub
		End If


		'Update JALVEVIA Eintrag
		status = 20
		' The portal status is 10 for a new slip or one with no JALVEVIA entry yet, 30 if the slip
		' is cancelled, and 20 otherwise. bolInsert is only set on a header save, so detail
		' and certificate saves depend only on the existing entry and the cancel flag.
		If bolInsert Or Not C_LogistikComm.HasJalveviaEntry(IdAnnahmeSchein, JalveviaType.Annahmeschein) Then 'Update
			status = 10
		Else
			If C_BririvoAnnahmeschein.IsStorniertAnnahmeschein(IdAnnahmeSchein) Then
				status = 30
			Else
				status = 20
			End If
		End If

		' The status is passed as its string form ("10", "20" or "30").
		C_BririvoAnnahmeschein.save_JALVEVIA_Data(Me, IdAnnahmeSchein, CStr(status))

		RefreshStatus()
		RefreshCaption()
	End Sub

	''' <summary>
	''' Returns False without saving when the detail check fails. Otherwise it saves, returns to
	''' view mode and reloads the grid focused on the id that SaveData returned.
	''' </summary>
	Private Function Save_Detail() As Boolean
		Dim bolOK As Boolean = False

		If Not ucControlsDetail.CheckData() Then Return bolOK

		Dim intID As Integer = ucControlsDetail.SaveData()

		EnableButtons(True)

		RefreshGrid(intID)

		bolOK = True
		Return bolOK
	End Function

	''' <summary>
	''' Deletes the focused detail row after the same read-only and row checks as editing. bolChange
	''' is set only when DeleteData reports success.
	''' </summary>
	Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick

		If bolReadonly Then
			C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
			Exit Sub
		End If

		Dim gridRowSelected As Boolean = False

		If xtcData.SelectedTabPage Is xtpAnnahmeschein AndAlso xtcAnnahmeschein.SelectedTabPage Is xtpDetail Then
			If ucControlsDetail.GridFocusedRowHandle >= 0 Then
				gridRowSelected = True
			End If
		End If

		If Not gridRowSelected Then
			C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")

			Exit Sub
		End If

		If ucControlsDetail.DeleteData() Then
			bolChange = True
			EnableButtons(True)
		End If
	End Sub

	''' <summary>
	''' While an edit is open, asks whether to save. After Yes, Save still being enabled means the
	''' save did not finish, so closing is cancelled. In view mode, a saved slip with no detail rows
	''' cannot be closed; the user is sent to the detail tab instead.
	''' </summary>
	Private Sub F_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		'Change sichern
		'******************************************************************************
		'Rückfrage das  Document gesichert werden soll

		If bbiSpeichern.Enabled Then
			Select Case C_MsgboxMeldung.Show("SI-GL-22")

				Case MsgBoxResult.Yes
					'sichern
					bbiSpeichern.PerformClick()
					If bbiSpeichern.Enabled Then
						e.Cancel = True
						Exit Sub
					End If
				Case MsgBoxResult.No
					' Cancel is not triggered for an unsaved slip (id 0), because its cancel
					' handler calls Close again from inside this closing handler.
					If Not IdAnnahmeSchein = Nothing Then
						bbiAbbrechen.PerformClick() 'alten stand wieder herstellen
					End If
				Case MsgBoxResult.Cancel
					e.Cancel = True
					Exit Sub

			End Select
		ElseIf bbiBearbeiten.Enabled AndAlso IdAnnahmeSchein > 0 AndAlso ucControlsDetail.GridRowCount = 0 Then
			C_MssgBox.Meldung("FE-LG-01", ucMssgBoxTyp.OK, "", "")
			xtcData.SelectedTabPage = xtpAnnahmeschein
			xtcAnnahmeschein.SelectedTabPage = xtpDetail
			EnableButtons(True)
			e.Cancel = True
			Exit Sub
		End If

		'user controls den Zugriff und die Formpalzierung entziehen, damit landwirtedaten nicht aufgefrischt werden
		ucZert.Close()
		ucEudrData.Close()

		'Layout abspeichern
		C_Position.SaveFormDX(Me, {ucEudrData.Grid, ucControlsDetail.gcDetailData})
		If Not bolModal Then
			'Satz frei geben
			If bolReadonly = False Then C_Lock.LockOff("ID_ANNAHMESCHEIN", IdAnnahmeSchein)

			'MDI - Window ausbuchen
			c_mdi.MDIFormClose(Me.Handle, bolChange, IdAnnahmeSchein)
		End If
	End Sub

	''' <summary>
	''' For an unsaved slip there is nothing to restore, so the form is closed. View mode is set
	''' first, so the closing handler finds Save disabled and does not ask to save. Otherwise only
	''' the certificate grid, or the header and detail data, are reloaded from the database.
	''' </summary>
	Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

		'selektierten satz wieder auffrischen
		If IdAnnahmeSchein = 0 Then
			EnableButtons(True)
			bbiClose.PerformClick()
		Else
			EnableButtons(True)

			If xtcData.SelectedTabPage.Name = xtpZert.Name Then
				ucZert.RefreshGrid()
			Else
				RefreshData()
				' 0 is passed as the selection id, so no particular detail row is requested after
				' the reload.
				RefreshGrid(0)
			End If
		End If
	End Sub

	Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
		Me.Close()
	End Sub

	Private Sub RefreshStatus()
		ucLogistikStatus.RefreshGrid()
	End Sub

	''' <summary>
	''' A new slip opens directly in edit mode through the Edit button (when it is enabled), with
	''' focus on the AN number.
	''' </summary>
	Private Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		'bei neuer anzeige neu-button drücken, damit der cursor gleich auf die AN-nummer gestellt wird
		If IdAnnahmeSchein = 0 Then ' kein Info holen falls neuer eingabe datensatz für eigenen landwirt
			If bbiBearbeiten.Enabled Then bbiBearbeiten.PerformClick()
			'und Focus aufs AN setzen
			ucControlsAN.uctANNr.Focus()
		End If
	End Sub

	Private Sub bbiKoordinaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKoordinaten.ItemClick
		' The status grid is reloaded only when ShowCoordinate returns True.
		If (ucControlsAN.ShowCoordinate()) Then
			RefreshStatus()
		End If
	End Sub

#End Region

#Region "Xtabcontrol"

	''' <summary>
	''' Clicking either tab control refreshes the ribbon only in view mode; during an edit the
	''' locked state stays unchanged.
	''' </summary>
	Public Sub xtcAdr_Click(sender As Object, e As EventArgs) Handles xtcData.Click, xtcAnnahmeschein.Click
		If bbiSpeichern.Enabled Then
		Else
			EnableButtons(True)
		End If
	End Sub

#End Region

#Region "Toolsträng und Menüs"

	Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
		'Local Parametr
		'*****************************************************************************
		'Keine
		Dim frmInfo As New F_DetailInfo
		' The info dialog is opened with the slip id and the "ANNAHMESCHEIN" key, then disposed
		' once Run returns.
		frmInfo.Run(IdAnnahmeSchein, "ANNAHMESCHEIN")
		frmInfo.Dispose()
	End Sub

	''' <summary>
	''' Saves the on-screen map as a JPEG named from the AN number and a timestamp in the Windows
	''' temp folder. It then reads the file back and stores its name and bytes in the slip's MAP and
	''' MAP_FILE columns.
	''' </summary>
	Private Sub bbiExportMap_ItemClick(sender As Object, e As ItemClickEventArgs)

		'Kartenbild speichern + Daten schreiben
		Dim picName As String = ucControlsAN.uctANNr.Value & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".jpg"
		Dim filePath As String = IO.Path.Combine(C_SharedData.WindowsTempPath, picName)

		Try
			Dim img As Image = ucLogistikStatus.MapControl.ToImage() 'MapControl On Screen
			If img IsNot Nothing Then
				img.Save(filePath)
			End If
		Catch ex As Exception
			C_MssgBox.Meldung("FE-GM-01{" & ControlChars.CrLf & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
		End Try

		' If the image could not be written, no file exists and no database update is attempted;
		' the error was already shown in the Catch block.
		If System.IO.File.Exists(filePath) Then
			'load bild
			Dim [Char] As System.IO.FileStream = New System.IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read)
			Dim file As New IO.FileInfo(filePath)
			Dim bdoc() As Byte

			' The buffer is sized from the file length; CInt limits this to files below 2 GB.
			ReDim bdoc(CInt([Char].Length) - 1)
			[Char].ReadExactly(bdoc, 0, CInt([Char].Length))
			[Char].Close()

			C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN SET  MAP = @MAP, MAP_FILE = @DOKUMENT_FILE WHERE ID =0" _
							  & IdAnnahmeSchein, New SqlParameter() _
								{New SqlParameter("@MAP", picName),
								 C_Data.ParBindVarBinary("@DOKUMENT_FILE", bdoc)})
		End If
	End Sub

	''' <summary>
	''' The form closes only when the save returned to view mode, which Edit being enabled again
	''' shows on the pages where editing is offered.
	''' </summary>
	Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
		bbiSpeichern.PerformClick()

		If bbiBearbeiten.Enabled Then
			bbiClose.PerformClick()
		End If
	End Sub

	''' <summary>
	''' All six export buttons export the detail grid; the clicked item passed in e.Item tells
	''' c_grid.Export which format to write.
	''' </summary>
	Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick
		c_grid.Export(ucControlsDetail.gcDetailData, ucControlsDetail.gvDetailData, e.Item)
	End Sub

	Private Sub bbiDown_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDown.ItemClick
		' Row order counts as a change only when the move actually happened.
		If ucControlsDetail.MoveRowDown() Then
			bolChange = True
		End If
	End Sub

	Private Sub bbiUp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiUp.ItemClick
		If ucControlsDetail.MoveRowUp() Then
			bolChange = True
		End If
	End Sub
#End Region
End Class
