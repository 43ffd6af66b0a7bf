' Handles the events of the ucHabHDS input controls: it fills lookup lists with SQL, moves the
' cursor on Enter, and recalculates when a field is left, toggled or changed. A change passes into
' shared methods such as calcUfakt, CalculateStkl, CalculateDM and KubaturCalculation. When
' clItemHDS.Erfassungsart_EINZELSTAMM_CALC is set, the change first goes through CalculateRinde
' and TimberCalculator.CalculateRundKubatur, which write ucnMenge, and then ucnMenge_ValueChanged
' is called directly. The handlers share clItemHDS, IsEditMode and the control values. Call order
' matters in uchErfassungsart_ValueChanged: the capture type must be loaded before any code reads
' clItemHDS settings.
Imports WfpNGcHAB
Imports LanviVo
Imports DorlaVex

Partial Public Class ucHabHDS
	Inherits DevExpress.XtraEditors.XtraUserControl
	Implements IHabTabControls
#Region "Value Changed Events"
	''' <summary>
	''' Each numbered related-table lookup gets its list from c_hab.GetReltableDatasource for AclID,
	''' and the number passed matches the control's suffix (2 to 5).
	''' </summary>
	Private Sub uchRelTable2Hab_ValueDataSource() Handles uchRelTable2Hab.ValueDataSource
		C_Comm.uchSQL(uchRelTable2Hab, c_hab.GetReltableDatasource(AclID, 2))
	End Sub
	Private Sub uchRelTable3Hab_ValueDataSource() Handles uchRelTable3Hab.ValueDataSource
		C_Comm.uchSQL(uchRelTable3Hab, c_hab.GetReltableDatasource(AclID, 3))
	End Sub
	Private Sub uchRelTable4Hab_ValueDataSource() Handles uchRelTable4Hab.ValueDataSource
		C_Comm.uchSQL(uchRelTable4Hab, c_hab.GetReltableDatasource(AclID, 4))
	End Sub
	Private Sub uchRelTable5Hab_ValueDataSource() Handles uchRelTable5Hab.ValueDataSource
		C_Comm.uchSQL(uchRelTable5Hab, c_hab.GetReltableDatasource(AclID, 5))
	End Sub

	Private Sub uchKlst_ValueDataSource() Handles uchKlst.ValueDataSource
		' Rows whose UNZULASSIG is NULL count as 0, so only rows explicitly flagged are left out.
		Dim sSql As String = "SELECT T_KLST.ID, T_KLST.KURZ,T_KLST.LANG  FROM T_KLST WHERE ISNULL(T_KLST.UNZULASSIG,0)=0"
		' The IST_FSTUCK filter is dropped only when all three hold: edit mode, Id_HDS = 0, and
		' IST_FSTUCK true on the row ID_HDS_Prev. For example, editing a saved row with Id_HDS = 5
		' adds the filter, so classes with IST_FSTUCK = 1 are hidden.
		If Not (IsEditMode AndAlso Id_HDS = 0 AndAlso getRowDataValue(Of Boolean)(clItemHDS.ID_HDS_Prev, "IST_FSTUCK")) Then sSql &= " AND ISNULL(IST_FSTUCK,0)=0"
		' ORDER BY is appended last so that it follows whichever WHERE conditions were added
		' above.
		sSql &= " ORDER BY T_KLST.LDNR"
		C_Comm.uchSQL(uchKlst, sSql)
	End Sub

#End Region

#Region " Value Press EnterEvents"


	''' <summary>
	''' Every Enter handler in this region passes the control's Name to CursorSteuerung, so renaming
	''' a control changes the key that CursorSteuerung receives.
	''' </summary>
	Private Sub uchErfassungsart_ValuePressEnter() Handles uchErfassungsart.ValuePressEnter
		CursorSteuerung(uchErfassungsart.Name)
	End Sub
	Private Sub uctLosKopf_ValuePressEnter() Handles uctLosKopf.ValuePressEnter
		CursorSteuerung(uctLosKopf.Name)
	End Sub

	Private Sub uchKlst_ValuePressEnter() Handles uchKlst.ValuePressEnter
		CursorSteuerung(uchKlst.Name)
	End Sub

	Private Sub uchFarbe_ValuePressEnter() Handles uchFarbe.ValuePressEnter
		CursorSteuerung(uchFarbe.Name)
	End Sub

	Private Sub uchProjektHab_ValuePressEnter() Handles uchProjektHab.ValuePressEnter
		CursorSteuerung(uchProjektHab.Name)
	End Sub

	''' <summary>
	''' The method name differs from the control it serves: it is bound to uchBetriebsNrHab and
	''' passes that control's name.
	''' </summary>
	Private Sub uchObjektHab_ValuePressEnter() Handles uchBetriebsNrHab.ValuePressEnter
		CursorSteuerung(uchBetriebsNrHab.Name)
	End Sub

	''' <summary>
	''' Bound to uchAuftrag_Kopf despite the shorter method name.
	''' </summary>
	Private Sub uchAuftrag_ValuePressEnter() Handles uchAuftrag_Kopf.ValuePressEnter
		CursorSteuerung(uchAuftrag_Kopf.Name)
	End Sub

	Private Sub uctPolter_ValuePressEnter() Handles uctPolter.ValuePressEnter
		CursorSteuerung(uctPolter.Name)
	End Sub

	Private Sub ucnStammNr_ValuePressEnter() Handles ucnStammNr.ValuePressEnter
		CursorSteuerung(ucnStammNr.Name)
	End Sub

	Private Sub uchRelTable1Hab_ValuePressEnter() Handles uchRelTable1Hab.ValuePressEnter
		CursorSteuerung(uchRelTable1Hab.Name)
	End Sub
	Private Sub uchRelTable2Hab_ValuePressEnter() Handles uchRelTable2Hab.ValuePressEnter
		CursorSteuerung(uchRelTable2Hab.Name)
	End Sub
	Private Sub uchRelTable3Hab_ValuePressEnter() Handles uchRelTable3Hab.ValuePressEnter
		CursorSteuerung(uchRelTable3Hab.Name)
	End Sub
	Private Sub uchRelTable4Hab_ValuePressEnter() Handles uchRelTable4Hab.ValuePressEnter
		CursorSteuerung(uchRelTable4Hab.Name)
	End Sub
	Private Sub uchRelTable5Hab_ValuePressEnter() Handles uchRelTable5Hab.ValuePressEnter
		CursorSteuerung(uchRelTable5Hab.Name)
	End Sub
	Private Sub ucdFreiDatum1Hab_ValuePressEnter() Handles ucdFreiDatum1Hab.ValuePressEnter
		CursorSteuerung(ucdFreiDatum1Hab.Name)
	End Sub
	Private Sub ucdFreiDatum2Hab_ValuePressEnter() Handles ucdFreiDatum2Hab.ValuePressEnter
		CursorSteuerung(ucdFreiDatum2Hab.Name)
	End Sub
	Private Sub ucdFreiDatum3Hab_ValuePressEnter() Handles ucdFreiDatum3Hab.ValuePressEnter
		CursorSteuerung(ucdFreiDatum3Hab.Name)
	End Sub
	Private Sub ucdFreiDatum4Hab_ValuePressEnter() Handles ucdFreiDatum4Hab.ValuePressEnter
		CursorSteuerung(ucdFreiDatum4Hab.Name)
	End Sub

	Private Sub ucdFreiDatum5Hab_ValuePressEnter() Handles ucdFreiDatum5Hab.ValuePressEnter
		CursorSteuerung(ucdFreiDatum5Hab.Name)
	End Sub

	Private Sub uctFreiText1Hab_ValuePressEnter() Handles uctFreiText1Hab.ValuePressEnter
		CursorSteuerung(uctFreiText1Hab.Name)
	End Sub
	Private Sub uctFreiText2Hab_ValuePressEnter() Handles uctFreiText2Hab.ValuePressEnter
		CursorSteuerung(uctFreiText2Hab.Name)
	End Sub
	Private Sub uctFreiText3Hab_ValuePressEnter() Handles uctFreiText3Hab.ValuePressEnter
		CursorSteuerung(uctFreiText3Hab.Name)
	End Sub
	Private Sub uctFreiText4Hab_ValuePressEnter() Handles uctFreiText4Hab.ValuePressEnter
		CursorSteuerung(uctFreiText4Hab.Name)
	End Sub
	Private Sub uctFreiText5Hab_ValuePressEnter() Handles uctFreiText5Hab.ValuePressEnter
		CursorSteuerung(uctFreiText5Hab.Name)
	End Sub


	Private Sub ucnFreiNum1Hab_ValuePressEnter() Handles ucnFreiNum1Hab.ValuePressEnter
		CursorSteuerung(ucnFreiNum1Hab.Name)
	End Sub
	Private Sub ucnFreiNum2Hab_ValuePressEnter() Handles ucnFreiNum2Hab.ValuePressEnter
		CursorSteuerung(ucnFreiNum2Hab.Name)
	End Sub
	Private Sub ucnFreiNum3Hab_ValuePressEnter() Handles ucnFreiNum3Hab.ValuePressEnter
		CursorSteuerung(ucnFreiNum3Hab.Name)
	End Sub
	Private Sub ucnFreiNum4Hab_ValuePressEnter() Handles ucnFreiNum4Hab.ValuePressEnter
		CursorSteuerung(ucnFreiNum4Hab.Name)
	End Sub
	Private Sub ucnFreiNum5Hab_ValuePressEnter() Handles ucnFreiNum5Hab.ValuePressEnter
		CursorSteuerung(ucnFreiNum5Hab.Name)
	End Sub

	Private Sub ucnLKW_Brutto_ValuePressEnter() Handles ucnLKW_Brutto.ValuePressEnter
		CursorSteuerung(ucnLKW_Brutto.Name)
	End Sub

	Private Sub ucnLKW_Tara_ValuePressEnter() Handles ucnLKW_Tara.ValuePressEnter
		CursorSteuerung(ucnLKW_Tara.Name)
	End Sub

	Private Sub ucnSchale_Brutto_ValuePressEnter() Handles ucnSchale_Brutto.ValuePressEnter
		CursorSteuerung(ucnSchale_Brutto.Name)
	End Sub

	Private Sub ucnSchale_Netto_ValuePressEnter() Handles ucnSchale_Netto.ValuePressEnter
		CursorSteuerung(ucnSchale_Netto.Name)
	End Sub

	Private Sub uchHolzart_ValuePressEnter() Handles uchHolzart.ValuePressEnter
		CursorSteuerung(uchHolzart.Name)
	End Sub

	Private Sub uchHolzsorte_ValuePressEnter() Handles uchHolzsorte.ValuePressEnter
		CursorSteuerung(uchHolzsorte.Name)
	End Sub

	Private Sub uchGkl_ValuePressEnter() Handles uchGkl.ValuePressEnter
		CursorSteuerung(uchGkl.Name)
	End Sub

	Private Sub uchStkl_ValuePressEnter() Handles uchStkl.ValuePressEnter
		CursorSteuerung(uchStkl.Name)
	End Sub

	Private Sub ucnLaenge_ValuePressEnter() Handles ucnLaenge.ValuePressEnter
		CursorSteuerung(ucnLaenge.Name)
	End Sub

	Private Sub ucnTrocken_ValuePressEnter() Handles ucnTrocken.ValuePressEnter
		CursorSteuerung(ucnTrocken.Name)
	End Sub

	Private Sub ucnWasserGehalt_ValuePressEnter() Handles ucnWasserGehalt.ValuePressEnter
		CursorSteuerung(ucnWasserGehalt.Name)
	End Sub

	Private Sub ucnZopfdurchmesser_ValuePressEnter() Handles ucnZopfdurchmesser.ValuePressEnter
		CursorSteuerung(ucnZopfdurchmesser.Name)
	End Sub

	Private Sub ucnStk_ValuePressEnter() Handles ucnStk.ValuePressEnter
		CursorSteuerung(ucnStk.Name)
	End Sub

	Private Sub ucnMenge_ValuePressEnter() Handles ucnMenge.ValuePressEnter
		CursorSteuerung(ucnMenge.Name)
	End Sub

	Private Sub uchMe_ValuePressEnter() Handles uchMe.ValuePressEnter
		CursorSteuerung(uchMe.Name)
	End Sub

	Private Sub ucnUFakt_ValuePressEnter() Handles ucnUFakt.ValuePressEnter
		CursorSteuerung(ucnUFakt.Name)
	End Sub

	Private Sub ucnKubatur_ValuePressEnter() Handles ucnKubatur.ValuePressEnter
		CursorSteuerung(ucnKubatur.Name)
	End Sub

	Private Sub uchRindenkennz_ValuePressEnter() Handles uchRindenkennz.ValuePressEnter
		CursorSteuerung(uchRindenkennz.Name)
	End Sub

	Private Sub ucnRindeWert_ValuePressEnter() Handles ucnRindeWert.ValuePressEnter
		CursorSteuerung(ucnRindeWert.Name)
	End Sub

	Private Sub ucnDm_ValuePressEnter() Handles ucnDm.ValuePressEnter
		CursorSteuerung(ucnDm.Name)
	End Sub

	Private Sub uchNA_ValuePressEnter() Handles uchNA.ValuePressEnter
		CursorSteuerung(uchNA.Name)
	End Sub

	Private Sub uchKalamitat_ValuePressEnter() Handles uchKalamitat.ValuePressEnter
		CursorSteuerung(uchKalamitat.Name)
	End Sub

	Private Sub uchQuasator_ValuePressEnter() Handles uchQuasator.ValuePressEnter
		CursorSteuerung(uchQuasator.Name)
	End Sub

	Private Sub uchGemarkung_ValuePressEnter() Handles uchGemarkung.ValuePressEnter
		CursorSteuerung(uchGemarkung.Name)
	End Sub

	Private Sub uchHabart_ValuePressEnter() Handles uchHabart.ValuePressEnter
		CursorSteuerung(uchHabart.Name)
	End Sub

#End Region
#Region " Value Leave Events"

	''' <summary>
	''' Leave handlers call calcUfakt only while the control is Enabled, so a disabled field losing
	''' focus triggers no recalculation.
	''' </summary>
	Private Sub uchRindenkennz_Leave(sender As Object, e As EventArgs) Handles uchRindenkennz.Leave
		If uchRindenkennz.Enabled Then calcUfakt()
	End Sub

	Private Sub ucnMenge_Leave(sender As Object, e As EventArgs) Handles ucnMenge.Leave
		If ucnMenge.Enabled Then calcUfakt()
	End Sub

	Private Sub uchHolzart_Leave(sender As Object, e As EventArgs) Handles uchHolzart.Leave
		If uchHolzart.Enabled Then calcUfakt()
	End Sub

	Private Sub uchHolzsorte_Leave(sender As Object, e As EventArgs) Handles uchHolzsorte.Leave
		If uchHolzsorte.Enabled Then calcUfakt()
	End Sub

	Private Sub uchGkl_Leave(sender As Object, e As EventArgs) Handles uchGkl.Leave
		If uchGkl.Enabled Then calcUfakt()
	End Sub

	Private Sub ucnLaenge_Leave(sender As Object, e As EventArgs) Handles ucnLaenge.Leave
		If ucnLaenge.Enabled Then calcUfakt()
	End Sub

	Private Sub uchMe_Leave(sender As Object, e As EventArgs) Handles uchMe.Leave
		If uchMe.Enabled Then
			calcUfakt()
			' If ucnUFakt is still empty after the recalculation, message IN-GL-48 is shown with
			' the field's caption placed inside the braces. It only informs and does not block
			' leaving the field.
			If ucnUFakt.Value = "" Then C_MssgBox.Meldung("IN-GL-48{" & ucnUFakt.ValueCaption & "}", ucMssgBoxTyp.Information, "", "")
		End If
	End Sub

#End Region

#Region " ToggleEdit Events"

	Private Sub tsUFakt_Toggled(sender As Object, e As EventArgs) Handles tsUFakt.Toggled
		' When the switch is on, ucnUFakt is unlocked for manual entry. When it is off, the field
		' is locked and calcUfakt supplies its value.
		ucnUFakt.ValueLock = Not tsUFakt.IsOn
		calcUfakt()
	End Sub

	Private Sub tsRindeProzent_Toggled(sender As Object, e As EventArgs) Handles tsRindeProzent.Toggled
		If IsEditMode Then
			' Only the calculating single-stem mode recomputes bark and quantity here.
			' CalculateStkl below runs in every edit-mode toggle.
			If clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then
				cl_HabDll.CalculateRinde(uchRindenkennz.ValueID, ucnRindeWert.Value, uchHolzart.ValueID, tsRindeProzent.IsOn, ucnDm.Value, clItemHDS.HabDatum)
				' A stem count of 1 is passed whenever uchKlst equals clItemHDS.IdKlstFstuck. For
				' example, with ucnStk = 7 and that class selected, the volume is computed for one
				' piece.
				ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = clItemHDS.IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, clItemHDS.MengeRundungEinzel)
				' Called directly so that KubaturCalculation and calcDtMenge run immediately on
				' the new quantity.
				ucnMenge_ValueChanged()
			End If
			CalculateStkl()
		End If
	End Sub

#End Region

#Region " Value Changed Events"
	''' <summary>
	''' A new order head can invalidate the dependent lookups, so each of the five is checked again
	''' against it.
	''' </summary>
	Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged
		uchBetriebsNrHab.ValueCheck()
		uchObrinoMassnahme.ValueCheck()
		uchProjektHab.ValueCheck()
		uchKostentragerHab.ValueCheck()
		uchErlossGruppeHab.ValueCheck()
	End Sub
	Private Sub uchHolzsorte_ValueChanged() Handles uchHolzsorte.ValueChanged
		' RefreshEingabePlicht runs first, so the following checks and CalculateStkl see the
		' required-field state for the new value.
		RefreshEingabePlicht()
		uchGkl.ValueCheck()
		uchStkl.ValueCheck()
		uchHolzart.ValueCheck()
		CalculateStkl()
	End Sub

	Private Sub ucnMenge_ValueChanged() Handles ucnMenge.ValueChanged
		' In the calculating single-stem mode the quantity is itself derived from the diameter by
		' CalculateRundKubatur, so CalculateDM runs only in the other modes.
		If Not clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then CalculateDM()
		If IsEditMode Then
			' The ucnUFakt handler below runs the same two steps in the same order, so either
			' input leads to the same volume and quantity.
			KubaturCalculation(ucnMenge.Value, ucnUFakt.Value)
			calcDtMenge()
		End If
	End Sub

	Private Sub ucnUFakt_ValueChanged() Handles ucnUFakt.ValueChanged
		If IsEditMode Then
			KubaturCalculation(ucnMenge.Value, ucnUFakt.Value)
			calcDtMenge()
		End If
	End Sub

	Private Sub uchErfassungsart_ValueChanged() Handles uchErfassungsart.ValueChanged
		' The group, stem-number, Farbe and Klst fields are cleared before any dependent check
		' runs, so nothing from the previous capture type remains.
		uctErfassungsgruppe.Value = ""
		ucnStammNr.Value = ""
		uchFarbe.Value = ""
		uchKlst.Value = ""

		uchHolzsorte.ValueCheck()
		' The handler is called explicitly after ValueCheck, so its follow-up checks and
		' CalculateStkl run even if the value stayed the same.
		uchHolzsorte_ValueChanged()

		uchRindenkennz.ValueCheck()
		uchRindenkennz_ValueChanged()

		' Length, diameter, count and quantity are cleared only when they are locked, so values
		' the user may edit are kept. The three fields below are always cleared.
		If ucnLaenge.ValueLock Then ucnLaenge.Value = ""
		If ucnDm.ValueLock Then ucnDm.Value = ""
		If ucnStk.ValueLock Then ucnStk.Value = ""
		ucnTrocken.Value = ""
		ucnWasserGehalt.Value = ""
		ucnZopfdurchmesser.Value = ""
		If ucnMenge.ValueLock Then ucnMenge.Value = ""
		uchMe.ValueCheck()
		uchMe_ValueChanged()
		' On a DevExpress ToggleSwitch, changing IsOn raises Toggled, so tsUFakt_Toggled locks
		' ucnUFakt and runs calcUfakt. The next line then clears the locked value.
		tsUFakt.IsOn = False
		If ucnUFakt.ValueLock Then ucnUFakt.Value = ""
		ucnKubatur.Value = ""
		ucRTFBemerkungHab.Value = ""
		' The stored quantity data and drVarHoehen are reset, so no results computed for the
		' previous selection carry over.
		cl_Menge.SetNull()
		drVarHoehen = Nothing
		calcUfakt()

		' The standard unit is loaded unless this is a new row whose uchMe.Tag is "FOLGEND" and
		' which already has a unit. For example, a new row with Tag FOLGEND and ValueID "12" keeps
		' unit 12, while an existing row always reloads the unit.
		If Not IsEditModeNew() OrElse Not uchMe.Tag = "FOLGEND" OrElse uchMe.ValueID = "" Then
			' Val turns an empty ValueID into 0. Only units with HOLZ = 1 and not disallowed
			' qualify, and the join picks the capture type's ID_T_ME_STANDARD.
			Dim dt_temp As DataTable = C_DATA.Table("SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG  FROM T_ME  LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID_T_ME_STANDARD =T_ME.ID  WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(T_ME.HOLZ,0)=1    AND T_ERFASSUNGSART.ID = " & Val(uchErfassungsart.ValueID))
			If dt_temp.Rows.Count > 0 Then
				uchMe.ValueID = dt_temp.Rows(0).Item("ID").ToString
				uchMe.Value = dt_temp.Rows(0).Item("KURZ").ToString
				uchMe.ValueLong = dt_temp.Rows(0).Item("LANG").ToString
			Else
				' With no matching unit, ID, short and long text are all cleared together so the
				' lookup stays consistent.
				uchMe.ValueID = ""
				uchMe.Value = ""
				uchMe.ValueLong = ""
			End If
			dt_temp = Nothing
		End If
		uchMe.ValueCheck()
		' This must run before RefreshEingabePlicht and before Erfassungsart_TYP or the
		' EINZELSTAMM_CALC flag are read below. The handlers called above still saw the previous
		' type's settings.
		clItemHDS.LoadErfassungsart(uchErfassungsart.ValueID)
		RefreshEingabePlicht()
		If clItemHDS.Erfassungsart_TYP = "EINZEL" Then
			Dim bIsFstueckSet As Boolean = False
			' A new row takes the flag from the previous row's IST_KSTUCK column. An existing row
			' queries T_KLST for its selected class, and exactly one row means the flag is set.
			If IsEditModeNew() Then
				bIsFstueckSet = getRowDataValue(Of Boolean)(clItemHDS.ID_HDS_Prev, "IST_KSTUCK")
			ElseIf uchKlst.ValueID <> "" Then
				bIsFstueckSet = C_DATA.Table("SELECT IST_FSTUCK FROM T_KLST WHERE IST_FSTUCK = 1 AND ID = " & Val(uchKlst.ValueID)).Rows.Count = 1
			End If


			' For example, an existing row whose class has IST_FSTUCK = 0 gets ucnStk = 1. An
			' empty class on an existing row also leaves the flag false.
			If Not bIsFstueckSet Then ucnStk.Value = 1
		End If

		Polter_Erfassungsart(clItemHDS.Erfassungsart_TYP, False)
		GenNewStamNr()

		' The checks and CalculateStkl are repeated now that the new capture type and its required
		' fields are loaded.
		uchHolzsorte.ValueCheck()
		uchRindenkennz.ValueCheck()
		uchHolzart.ValueCheck()
		uchGkl.ValueCheck()
		uchStkl.ValueCheck()
		CalculateStkl()
		' Lets the host react to the new capture type, keyed by Id_HDS and this fixed action name.
		RaiseEvent OnCustomAction(Id_HDS, "HAB_ERFASSUNGSART_CHANGED")
	End Sub
	Private Sub ucnStk_ValueChanged() Handles ucnStk.ValueChanged
		' In the calculating mode a count change recomputes the quantity. Otherwise the diameter
		' is derived again. A new stem number is generated in both cases.
		If clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then
			ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = clItemHDS.IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, clItemHDS.MengeRundungEinzel)
			ucnMenge_ValueChanged()
		Else
			CalculateDM()
		End If
		GenNewStamNr()
	End Sub
	Private Sub uchMe_ValueChanged() Handles uchMe.ValueChanged
		' Diameter derivation depends on the unit, so a unit change recomputes it outside the
		' calculating mode.
		If Not clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then CalculateDM()
	End Sub

	Private Sub ucnRindeWert_ValueChanged() Handles ucnRindeWert.ValueChanged
		' Bark is an input to CalculateRundKubatur, so a new bark value recomputes the quantity,
		' and the Stkl result is recomputed afterwards in every mode.
		If clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then
			ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = clItemHDS.IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, clItemHDS.MengeRundungEinzel)
			ucnMenge_ValueChanged()
		End If
		CalculateStkl()
	End Sub

	Private Sub ucnLaenge_ValueChanged() Handles ucnLaenge.ValueChanged
		' Same two branches as the count handler, but no new stem number is generated.
		If clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then
			ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = clItemHDS.IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, clItemHDS.MengeRundungEinzel)
			ucnMenge_ValueChanged()
		Else
			CalculateDM()
		End If

	End Sub

	Private Sub ucnTrocken_ValueChanged() Handles ucnTrocken.ValueChanged
		' Trocken and WasserGehalt always add up to 100. For example, Trocken 35 gives
		' WasserGehalt 65, Trocken 120 is capped to 100 with WasserGehalt 0, and an empty value
		' clears the other field.
		If ucnTrocken.Value = "" Then
			ucnWasserGehalt.Value = ""
		ElseIf ucnTrocken.Value > 100 Then
			ucnTrocken.Value = 100
			ucnWasserGehalt.Value = 0
		Else
			ucnWasserGehalt.Value = 100 - ucnTrocken.Value
		End If
		If ucnTrocken.Enabled Then calcUfakt()
	End Sub

	''' <summary>
	''' Mirror of the Trocken handler. The recalculation is also gated on ucnTrocken.Enabled, not on
	''' this field.
	''' </summary>
	Private Sub ucWasserGehalt_ValueChanged() Handles ucnWasserGehalt.ValueChanged
		If ucnWasserGehalt.Value = "" Then
			ucnTrocken.Value = ""
		ElseIf ucnWasserGehalt.Value > 100 Then
			ucnWasserGehalt.Value = 100
			ucnTrocken.Value = 0
		Else
			ucnTrocken.Value = 100 - ucnWasserGehalt.Value
		End If
		If ucnTrocken.Enabled Then calcUfakt()
	End Sub

	Private Sub uchHolzart_ValueChanged() Handles uchHolzart.ValueChanged
		' Bark depends on the Holzart, so it is recalculated before the quantity is computed from
		' it.
		If clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then
			cl_HabDll.CalculateRinde(uchRindenkennz.ValueID, ucnRindeWert.Value, uchHolzart.ValueID, tsRindeProzent.IsOn, ucnDm.Value, clItemHDS.HabDatum)
			ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = clItemHDS.IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, clItemHDS.MengeRundungEinzel)
			ucnMenge_ValueChanged()
		End If
		If uchHolzart.ValueID <> "" Then
			' The WHERE on the joined table drops a Holzart whose linked bark code is disallowed.
			' When no bark code is linked, the NULL counts as 0 and the empty-ID test on the next
			' line stops it.
			Dim dt_temp As DataTable = C_DATA.Table("SELECT T_HOLZART.ID_T_RINDENKENNZ,T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG  FROM T_HOLZART LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = T_HOLZART.ID_T_RINDENKENNZ WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG,0)=0 AND T_HOLZART.ID = " & Val(uchHolzart.ValueID))
			If dt_temp.Rows.Count > 0 AndAlso dt_temp.Rows(0).Item("ID_T_RINDENKENNZ").ToString <> "" Then
				uchRindenkennz.ValueID = dt_temp.Rows(0).Item("ID_T_RINDENKENNZ").ToString
				uchRindenkennz.Value = dt_temp.Rows(0).Item("KURZ").ToString
				uchRindenkennz.ValueLong = dt_temp.Rows(0).Item("LANG").ToString

				uchRindenkennz.ValueCheck()
				' If the check rejects the Holzart's default bark code, the control falls back to
				' its own default entry and is checked again.
				If uchRindenkennz.Value = "" Then
					uchRindenkennz.ValueFillDefaultOne()
					uchRindenkennz.ValueCheck()
				End If
				' Called explicitly, so the bark flags, the bark value and the quantity follow the
				' new code.
				uchRindenkennz_ValueChanged()
			End If
			dt_temp = Nothing
		End If
	End Sub

	Private Sub uchRindenkennz_ValueChanged() Handles uchRindenkennz.ValueChanged
		Dim bPercent As Boolean = False
		Dim bCalc As Boolean = False
		' An empty bark code leaves both flags false, which clears the bark value and switches
		' percent off.
		If uchRindenkennz.ValueID <> "" Then
			Dim dtTemp As DataTable = C_DATA.Table("Select ISNULL(CALCULATION,0) As CALCULATION,ISNULL(RINDE_PROZENT,0) As RINDE_PROZENT FROM T_RINDENKENNZ WHERE ID = " & Val(uchRindenkennz.ValueID))
			bCalc = dtTemp.Rows(0)("CALCULATION")
			bPercent = dtTemp.Rows(0)("RINDE_PROZENT")
		End If
		' A bark code without CALCULATION keeps no bark value. The percent switch always mirrors
		' the code's RINDE_PROZENT flag.
		If Not bCalc Then ucnRindeWert.Value = ""
		tsRindeProzent.IsOn = bPercent
		If clItemHDS.Erfassungsart_EINZELSTAMM_CALC Then
			cl_HabDll.CalculateRinde(uchRindenkennz.ValueID, ucnRindeWert.Value, uchHolzart.ValueID, tsRindeProzent.IsOn, ucnDm.Value, clItemHDS.HabDatum)
			ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = clItemHDS.IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, clItemHDS.MengeRundungEinzel)
			ucnMenge_ValueChanged()
		End If
		CalculateStkl()
	End Sub
#End Region

End Class
