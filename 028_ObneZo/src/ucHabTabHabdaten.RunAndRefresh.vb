' Hosts the data tab for one header record and drives it through a load-then-toggle cycle. Run
' wires the embedded ucHDS and ucDocHDS controls and the ribbon buttons, loads the grid,
' certificate and EUDR data, and restores saved layouts. EnableButtons switches between a browse
' state (Value True) and an edit state (Value False), and IsEditMode reads that state back from
' the Save button. Custom actions raised by ucHDS come back through OnCustomActionData to refresh
' the grid or button visibility. The constructor must receive frmParameter before Run, because Run
' and IsReadOnly both read it.
Option Explicit On

Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports LanviVo
Imports CalbeTra
Imports DorlaVex

Imports MidetorLocCore
Imports LanreTo
Imports CalneRio

Partial Public Class ucHabTabHabdaten
	Inherits XtraUserControl
	Implements IHabTabControls

	Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

	''' <summary>
	''' Stays 0 until Run copies frmParameter.ID_HabKopf; the property setter mirrors every change
	''' into ucHDS.
	''' </summary>
	Private _Id_HabKopf As Integer = 0

	''' <summary>
	''' Can only add read-only restrictions: the getter ORs it with frmParameter.IsReadOnlyMain, so
	''' setting it to False cannot lift the main form's read-only state.
	''' </summary>
	Private _IsReadOnly As Boolean = False
	Private _IsChanged As Boolean = False
	Private _TabName As String = ""

#Region "Constructor"
	Public Sub New(ByVal pfrmParameter As C_HabFormParameter)
		' This call is required by the designer.
		InitializeComponent()
		' Stored before anything else because IsReadOnly and Run dereference it.
		frmParameter = pfrmParameter
		' Add any initialization after the InitializeComponent() call.
	End Sub

#End Region

#Region "Properties"
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Property IdHabKopf As Integer Implements IHabTabControls.IdHabKopf
		Set(value As Integer)
			_Id_HabKopf = value
			' Pushing the id into ucHDS keeps the embedded control working on the same header as
			' this tab.
			ucHDS.IdHabKopf = _Id_HabKopf
		End Set
		Get
			Return _Id_HabKopf
		End Get
	End Property

	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Property IsReadOnly As Boolean Implements IHabTabControls.IsReadOnly
		Set(value As Boolean)
			_IsReadOnly = value
		End Set
		Get
			' For example, IsReadOnlyMain True with _IsReadOnly False still returns True.
			Return frmParameter.IsReadOnlyMain Or _IsReadOnly
		End Get
	End Property

	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
	Public Property HabTab As String Implements IHabTabControls.HabTab
		Set(value As String)
			_TabName = value
		End Set
		Get
			Return _TabName
		End Get
	End Property

	Public ReadOnly Property IsChanged As Boolean Implements IHabTabControls.IsChanged
		Get
			Return _IsChanged
		End Get

	End Property

	Public ReadOnly Property IsEditMode As Boolean Implements IHabTabControls.IsEditMode
		Get
			' Edit mode is inferred from the Save button, which EnableButtons enables as Not
			' Value, so after EnableButtons(False) this returns True.
			Return bbiSpeichern.Enabled
		End Get
	End Property
	Public ReadOnly Property IdItem As Integer Implements IHabTabControls.IdItem
		Get
			' While a row is being created the Tag is "NEW" and no id exists yet;
			' EnableButtons(True) clears the Tag.
			If bbiNeu.Tag = "NEW" Then
				Return 0
			Else
				If gvHabdaten.FocusedRowHandle >= 0 Then
					' The "0" prefix makes an empty cell text convert to 0; a value of 57 becomes
					' "057" and converts to 57.
					Return CInt("0" & gvHabdaten.GetFocusedRowCellValue("ID").ToString)
				Else
					Return 0
				End If
			End If

		End Get
	End Property

#End Region


	''' <summary>
	''' Cleared only as the final step of Run, so it is True throughout initialization.
	''' </summary>
	Dim isLoad As Boolean = True
	Public Sub Run() Implements IHabTabControls.Run

		Call C_Loc.LoadFormStrings(Me, "ucHabTabHabdaten")
		lHabArt = c_hab.HabForm_InitHabArtButtons(Me.IdHabKopf, rpgHABArten)

		' The id is assigned before ucHDS gets its cloned parameters and runs, so the setter has
		' already passed the id to ucHDS.
		IdHabKopf = frmParameter.ID_HabKopf
		ucHDS.SetFrmParamaters = frmParameter.Clone
		ucHDS.Run()

		AddHandler ucHDS.OnCustomAction, AddressOf OnCustomActionData
		Dim cl_action As New C_FormAction(Me, "F_HAB")

		cl_action.InitCustomActionMenu()
		' The lambda is evaluated when the action fires, so it reflects the focused row at that
		' moment; for example, row 57 under header 12 gives "57|12".
		cl_action.CustomRibbonAction("HAB_TAB_HAB", Function() IdItem & "|" & _Id_HabKopf)
		AddHandler cl_action.ActionAfterAddonExecuted, AddressOf abv

		' colString is keyed by these ids as strings; 3518 and 3519 supply the two certificate
		' view captions.
		colString = C_Loc.LoadColString(1, "214,580,582,33,34,1877,196,197,165,1969,3518,3519,1419,5220,5221,5222")

		gvHabZertEK.ViewCaption = CStr(colString("3518"))
		gvHabZertVK.ViewCaption = CStr(colString("3519"))
		cl_ColumnCaptionHab = New C_ColumnCaptionHab

		For i = 0 To lHabArt.Count - 1
			AddHandler lHabArt.Item(i).ItemClick, AddressOf bciHabArt_ItemClick
		Next

		' An option value of 0 hides the button, and any other value shows it; the same pattern
		' applies to the two buttons below.
		bbiLosNeubildung.Visibility = CType(IIf(C_Optionen.GetNumber("LOSVORGABE_VERWENDEN") = 0, CInt(BarItemVisibility.Never), CInt(BarItemVisibility.Always)), DevExpress.XtraBars.BarItemVisibility)
		bbiLieferschein.Visibility = If(C_SharedData.Lizenz("LOGISTIK") > 0, BarItemVisibility.Always, BarItemVisibility.Never)
		' The CIM button follows the licence check made for Lieferschein.
		bbiCIM.Visibility = bbiLieferschein.Visibility


		bbiNatural.Visibility = CType(IIf(C_Optionen.GetNumber("HAB_BTN_VISIBLE_NATURAL") = 0, CInt(BarItemVisibility.Never), CInt(BarItemVisibility.Always)), DevExpress.XtraBars.BarItemVisibility)
		bbiNHholzBuchen.Visibility = CType(IIf(C_Optionen.GetNumber("HAB_BTN_VISIBLE_NH_HOLZ") = 0, CInt(BarItemVisibility.Never), CInt(BarItemVisibility.Always)), DevExpress.XtraBars.BarItemVisibility)
		Dim dTbl As DataTable = C_Data.Table("SELECT LANG FROM T_ERFASSUNGSART WHERE TYP='HOEHEN'")
		' Only the first row is used; with no rows the designer caption stays.
		If dTbl.Rows.Count > 0 Then
			bbiHoehen.Caption = dTbl.Rows(0).Item(0).ToString
		End If
		dTbl = Nothing
		ModifyReportsList()
		InitModelle_Spalten(bsiModel_SpaltenHabdaten, -1, 0)
		ucEudrDataEK.Init(0, "HAB")

		ucDocHDS.SetFrmParamaters = C_HabFormParameter.FillParamters(IdHabKopf, IsReadOnly, IdItem, "HAB")
		ucDocHDS.Run()

		' Puts the tab into browse state before data is loaded.
		Call EnableButtons(True)
		' Selects the item requested by the opening form.
		RefreshData(frmParameter.ID_Item)

		SetDefaultColumn()

		Call C_Position.LoadUctDX(Me, {gcHabdaten, ucEudrDataEK.Grid, gcHabZertEK, gcHabZertVK})
		Dim bValue As Boolean

		' Each column's visibility is recorded before ColumnCaptionHab runs; when that call
		' returns True and the column had been hidden, the hidden state is applied again.
		For i = 0 To gvHabdaten.Columns.Count - 1
			bValue = gvHabdaten.Columns(i).Visible
			If cl_ColumnCaptionHab.ColumnCaptionHab(gvHabdaten.Columns(i)) Then
				If bValue = False Then
					gvHabdaten.Columns(i).Visible = bValue
				End If
			End If
		Next

		' Converts the bar item's Name to a layout number; an empty Name gives 0.
		loaddx(gcHabdaten, CInt("0" & bsiModel_SpaltenHabdaten.Name))

		For i = 0 To gvHabZertEK.Columns.Count - 1
			' True marks the EK view and False the VK view for the caption lookup.
			ColumnCaptionHabZert(gvHabZertEK.Columns(i), True)
		Next
		For i = 0 To gvHabZertVK.Columns.Count - 1
			ColumnCaptionHabZert(gvHabZertVK.Columns(i), False)
		Next

		If KstuckOhneFstuck() Then
			C_MssgBox.Meldung("IN-HE-06", ucMssgBoxTyp.Warnung)
		End If
		isLoad = False

	End Sub
	Private Sub SetDefaultColumn()
		' Field names of the grid columns used as the default column set.
		Dim pColList As New List(Of String) From {"T_HABART_LANG", "T_ERFASUNG_LANG", "HAB_LK_LOSNR", "POLTER_NUMMER", "T_HOLZSORTE_KURZ", "T_HOLZART_KURZ", "T_GKL_KURZ", "T_STKL_KURZ", "LAENGE", "DM", "STK", "MENGE", "T_ME_KURZ", "UFAKT", "KUBATUR"}
		cl_ColumnCaptionHab.SetDefaultColumns(gvHabdaten, pColList)
	End Sub

	''' <summary>
	''' Action names other than these two are ignored.
	''' </summary>
	Public Sub OnCustomActionData(pIdItem As Integer, pActionName As String)
		Select Case pActionName
			Case "HAB_STEUERUNG_SAVE"
				' After a save in ucHDS, returns to browse state and refreshes the grid positioned
				' on the saved item.
				EnableButtons(True)
				RefreshGrid(pIdItem)
				ActionEdit(True)
			Case "HAB_ERFASSUNGSART_CHANGED"
				VisibleButtonsSpecial()
		End Select
	End Sub

	''' <summary>
	''' Only the grid table is returned; certificates and EUDR data are then refreshed for the same
	''' item.
	''' </summary>
	Public Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
		RefreshData = RefreshGrid(pIdItem)
		RefreshHabZertificate(pIdItem)
		RefreshHabEUDR(pIdItem)
	End Function

	Public Sub ValueData() Implements IHabTabControls.ValueData
		Call ucHDS.ValueData()


	End Sub

	''' <summary>
	''' Value True means browse state: navigation buttons on, Save, SaveClose and Abort off. Value
	''' False reverses this.
	''' </summary>
	Public Sub EnableButtons(ByVal Value As Boolean) Implements IHabTabControls.EnableButtons
		Dim bAllEnabled As Boolean = Value

		If Value Then
			' The "NEW" marker is cleared only when leaving edit state, so IdItem resumes reading
			' the focused row.
			bbiNeu.Tag = String.Empty
		End If
		ucHDS.EnableButtons(bAllEnabled)
		ucDocHDS.EnableButtons(bAllEnabled)
		ucEudrDataEK.EnableButtons(bAllEnabled)

		bbiNeu.Enabled = bAllEnabled
		bbiInfo.Enabled = bAllEnabled
		bbiBearbeiten.Enabled = bAllEnabled

		bbiSpeichern.Enabled = Not bAllEnabled
		bbiSpeichernClose.Enabled = Not bAllEnabled
		bbiAbbrechen.Enabled = Not bAllEnabled
		' Delete is tied to Bearbeiten, so it is available only in browse state.
		bbiLoschen.Enabled = bbiBearbeiten.Enabled

		' Group visibility depends on the tab page selected at the time of the call.
		rpgAktionen.Visible = (xtcHabdaten.SelectedTabPage.Name = xtpHab.Name Or xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name)


		rpgDokumenten.Visible = (xtcHabdaten.SelectedTabPage.Name = xtpHolzDoc.Name)
		rpgEUDR.Visible = (xtcHabdaten.SelectedTabPage.Name = xtpEUDR.Name)

		bbiAktualisieren.Enabled = bAllEnabled

		bbiHabZertAdd.Enabled = bbiBearbeiten.Enabled
		bbiHabZertDelete.Enabled = bbiBearbeiten.Enabled
		bbiHabZertAdd.Visibility = If(xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name, BarItemVisibility.Always, BarItemVisibility.Never)
		bbiHabZertDelete.Visibility = If(xtcHabdaten.SelectedTabPage.Name = xtpHabZert.Name, BarItemVisibility.Always, BarItemVisibility.Never)

		bbiEUDR_New.Enabled = bbiBearbeiten.Enabled
		bbiEUDR_Add.Enabled = bbiBearbeiten.Enabled
		bbiEUDR_Del.Enabled = bbiBearbeiten.Enabled

		bbiRechDefault.Enabled = bAllEnabled
		bbiPreiskalkulation.Enabled = bAllEnabled
		bbiVermDokument.Enabled = bAllEnabled
		bbiLosNeubildung.Enabled = bAllEnabled
		bbiAuftrag.Enabled = bAllEnabled
		bbiMengen.Enabled = True
		bbiLosNeubildung.Enabled = bAllEnabled
		bbiLieferschein.Enabled = bAllEnabled
		bbiCIM.Enabled = bAllEnabled
		bbiAuftrag.Enabled = bAllEnabled
		bbiNatural.Enabled = bAllEnabled
		' A read-only tab keeps this button disabled even in browse state.
		bbiNHholzBuchen.Enabled = If(IsReadOnly, False, bAllEnabled)
		bbiHDSUbernehmen.Enabled = bAllEnabled
		bbiEinzelstamm.Enabled = bAllEnabled

		For i = 0 To lHabArt.Count - 1
			lHabArt.Item(i).Enabled = bAllEnabled
		Next

		' Mail dispatch also requires a stored header, that is, an id above 0.
		bbiVersandMailDruck.Enabled = (IdHabKopf > 0) And bAllEnabled
		bbiVersandMailDruckBckg.Enabled = (IdHabKopf > 0) And bAllEnabled
		bbiExport.Enabled = bAllEnabled
		bbiPrintPreview.Enabled = bAllEnabled
		bbiEmailHab.Enabled = bAllEnabled
		bbiAusdruckEinfachHolz.Enabled = bAllEnabled

		bbiDocNeu.Enabled = bAllEnabled
		bbiDocOpen.Enabled = bAllEnabled
		bbiDocLoschen.Enabled = bAllEnabled

		bbiClose.Enabled = bAllEnabled

		bbiModelleHabdaten.Enabled = bAllEnabled
		bsiModel_SpaltenHabdaten.Enabled = bAllEnabled

		' Certificates are editable only in edit state; PROZENT is the only column whose edit and
		' focus options are switched.
		gvHabZertEK.OptionsBehavior.Editable = Not bAllEnabled

		For i1 As Integer = 0 To gvHabZertEK.Columns.Count - 1
			Select Case gvHabZertEK.Columns(i1).FieldName
				Case "PROZENT"
					gvHabZertEK.Columns(i1).OptionsColumn.AllowEdit = Not bAllEnabled
					gvHabZertEK.Columns(i1).OptionsColumn.AllowFocus = Not bAllEnabled
					gvHabZertEK.Columns(i1).OptionsColumn.ReadOnly = bAllEnabled
			End Select
		Next

		For i = 0 To xtcHabdaten.TabPages.Count - 1
			' The selected page stays enabled, so in edit state the user remains on it while all
			' other pages are disabled.
			If xtcHabdaten.SelectedTabPageIndex <> i Then
				xtcHabdaten.TabPages(i).PageEnabled = bAllEnabled
			End If

		Next
		VisibleButtonsSpecial()
		' Listeners receive the current item id after the state switch.
		RaiseEvent OnCustomAction(IdItem, "ENABLEBUTTONS")

	End Sub

	Public Sub VisibleButtonsSpecial()

		' Visibility follows flags read from ucHDS; this also runs when its capture type changes.
		bbiMantel.Visibility = If(ucHDS.AllowEnterMantel, BarItemVisibility.Always, BarItemVisibility.Never)
		bbiHoehen.Visibility = If(ucHDS.AllowEnterHoehen, BarItemVisibility.Always, BarItemVisibility.Never)

	End Sub

End Class
