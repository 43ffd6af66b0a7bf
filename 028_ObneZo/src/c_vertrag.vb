' Shared helpers for contracts stored in VERTRAG_KOPF and its child tables: deleting heads and
' child rows, a four-step creation wizard, deep copying of a contract, number generation, report
' building and defaults taken from the customer address. All database access goes through
' DorlaVex.C_Data, mostly with SQL assembled as strings, and user prompts go through
' LanviVo.C_MssgBox. New_Vertrag drives ShowPartner, ShowKopf, ShowMengen and ShowPreis in that
' order. It inserts the head row at step 2 when no ID was passed in, and deletes that row again if
' a later step is cancelled. Both New_Vertrag and Copy create heads through wfp_VERTRAG_KOPF_INS.
' Copy then needs GenerateName, which uses CheckGenVertragNummer and GenVertragName, to succeed
' before it copies any columns.
Imports CalneRio
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports ValvaLia
Imports ObraBex
Imports DevExpress.XtraEditors
Imports GalleZa
Imports LanreTo
Imports WfpNGgen
Imports CalbeTra
Imports CylaRa
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraReports.UI

''' <summary>
''' Holds only Shared members, so callers use it as a module: c_vertrag.delete(...),
''' c_vertrag.Copy(...) and so on.
''' </summary>
Public Class c_vertrag
#Region "Form Handling"
	''' <summary>
	''' Private and empty so the class cannot be instantiated; every member is Shared.
	''' </summary>
	Private Sub New()

	End Sub
	''' <summary>
	''' Convenience overload that always asks the user for confirmation first.
	''' </summary>
	Public Shared Function delete(ByVal IDs As String) As Boolean
		Return delete(IDs, True)
	End Function
	''' <summary>
	''' IDs is a comma-separated list of head IDs, for example "12,15". Returns True if at least one
	''' head was deleted and committed. Returns False when the user declines, when a contract is
	''' open in a form, or when nothing could be deleted.
	''' </summary>
	Public Shared Function delete(ByVal IDs As String, ByVal bolQuestion As Boolean) As Boolean
		Dim ret As Boolean = Nothing
		ret = False

		' Split on an empty string yields one empty element, so the loops below always run at
		' least once.
		Dim arrIDs() As String = Split(IDs, ",")
		If bolQuestion Then

			' With confirmation on, the whole call stops before prompting if any of the contracts
			' is currently open in a form, so nothing is deleted while someone is editing it.
			For i As Integer = 0 To UBound(arrIDs)
#Disable Warning BC42016 ' Implizite Konvertierung von "String" in "Integer".
				Dim ID As String = arrIDs(i)
#Enable Warning BC42016 ' Implizite Konvertierung von "String" in "Integer".
				If (c_mdiRun.RunF_Vertrag_isOpen(ID)) Then Return False
				arrIDs(i) = ID
			Next
			' A single yes/no prompt covers all IDs in the list, not one prompt per contract.
			If LanviVo.C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.TypYesNo, "", "") <> MsgBoxResult.Yes Then Return (False)

		End If
		Dim bolDelete As Boolean = Nothing
		bolDelete = True
		' All IDs are locked before any delete. If one lock fails, the loop stops, bolDelete stays
		' False and no contract in the list is deleted.
		For i As Integer = 0 To UBound(arrIDs)
			If Not LanviVo.C_Lock.LockOn("ID_VERTRAG_KOPF", CType(arrIDs(i), Int32)) Then
				bolDelete = False
				Exit For
			End If
		Next
		If bolDelete Then
			For i As Integer = 0 To UBound(arrIDs)
				' Each ID gets its own transaction. A failure on one contract shows the error,
				' rolls back only that contract and continues with the next ID.
				DorlaVex.C_Data.BeginTransaction()
				Try
					DorlaVex.C_Data.ExecuteSQL("wfp_VERTRAG_KOPF_DEL", DorlaVex.C_Data.ParBindInt32("ID", arrIDs(i)))
					' Set before Commit, so ret reports that at least one delete statement ran
					' without throwing.
					ret = True
					DorlaVex.C_Data.Commit()
				Catch ex As Exception
					LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.TypError, "", "")
					DorlaVex.C_Data.Rollback()
				End Try
			Next
		End If
		' LockOff is called for every ID in the list whether or not the deletes ran, including IDs
		' after a lock that failed.
		For i As Integer = 0 To UBound(arrIDs)
			LanviVo.C_Lock.LockOff("ID_VERTRAG_KOPF", CType(arrIDs(i), Int32))
		Next
		Return (ret)
	End Function
	''' <summary>
	''' Deletes quantity rows (wfp_VERTRAG_MENGEN_DEL) for a comma-separated ID list after one
	''' confirmation. Returns False only if the user declines. A row whose delete throws shows the
	''' error and is rolled back, and the result stays True.
	''' </summary>
	Public Shared Function deleteMengen(ByVal pIDs As String) As Boolean
		Dim bolDelete As Boolean = True
		Dim arrIDs() As String
		If bolDelete Then
			If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.TypYesNo, "", "") = MsgBoxResult.Yes Then
				bolDelete = True
			Else
				bolDelete = False
			End If
			If bolDelete Then
				arrIDs = Split(pIDs, ",")
				If bolDelete Then
					For i As Integer = 0 To UBound(arrIDs)
						' One transaction per ID, so the rows that succeeded stay deleted even if
						' a later one fails.
						DorlaVex.C_Data.BeginTransaction()
						Try
							DorlaVex.C_Data.ExecuteSQL("wfp_VERTRAG_MENGEN_DEL", DorlaVex.C_Data.ParBindInt32("pIdVertragMengen", arrIDs(i)))
							bolDelete = True
							DorlaVex.C_Data.Commit()
						Catch ex As Exception
							C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.TypError, "", "")
							DorlaVex.C_Data.Rollback()
						End Try
					Next
				End If
			Else
				bolDelete = False
			End If
		End If
		Return (bolDelete)
	End Function
	''' <summary>
	''' Deletes price rows via wfp_VERTRAG_PREIS_DEL with the same confirm-then-loop pattern as
	''' deleteMengen. Per-row errors are reported and rolled back without changing the return value.
	''' </summary>
	Public Shared Function deletePreise(ByVal pIDs As String) As Boolean
		Dim bolDelete As Boolean = True
		Dim arrIDs() As String
		If bolDelete Then
			' Picks the confirmation text by count: "SI-GL-02" when the list contains a comma
			' (several rows), "SI-GL-01" for a single ID.
			If LanviVo.C_MssgBox.Meldung(If(pIDs.Contains(","c), "SI-GL-02", "SI-GL-01"), ucMssgBoxTyp.TypYesNo, "", "") = MsgBoxResult.Yes Then
				bolDelete = True
			Else
				bolDelete = False
			End If
			If bolDelete Then
				arrIDs = Split(pIDs, ",")
				For i As Integer = 0 To UBound(arrIDs)
				Next
				If bolDelete Then
					For i As Integer = 0 To UBound(arrIDs)
						DorlaVex.C_Data.BeginTransaction()
						Try
							DorlaVex.C_Data.ExecuteSQL("wfp_VERTRAG_PREIS_DEL", DorlaVex.C_Data.ParBindInt32("pIdVertragPreise", arrIDs(i)))
							bolDelete = True
							DorlaVex.C_Data.Commit()
						Catch ex As Exception
							LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.TypError, "", "")
							DorlaVex.C_Data.Rollback()
						End Try
					Next
				End If
			Else
				bolDelete = False
			End If
		End If

		Return (bolDelete)
	End Function
	''' <summary>
	''' Deletes rows of VERTRAG_PREIS_BAHN directly by ID, using the same single-or-multiple
	''' confirmation as deletePreise and one transaction per ID.
	''' </summary>
	Public Shared Function deletePreiseBahn(ByVal pIDs As String) As Boolean
		Dim bolDelete As Boolean = True
		If bolDelete Then
			If LanviVo.C_MssgBox.Meldung(If(pIDs.Contains(","c), "SI-GL-02", "SI-GL-01"), ucMssgBoxTyp.TypYesNo, "", "") = MsgBoxResult.Yes Then
				bolDelete = True
			Else
				bolDelete = False
			End If
			If bolDelete Then
				Dim arrIDs() As String = Split(pIDs, ",")
				For i As Integer = 0 To UBound(arrIDs)
				Next
				If bolDelete Then
					For i As Integer = 0 To UBound(arrIDs)
						DorlaVex.C_Data.BeginTransaction()
						Try
							' Prefixing "0" after trimming turns a blank entry into 0 instead of
							' failing the conversion: " 17 " becomes "017" and then 17, while ""
							' becomes "0" and then 0, which the DELETE matches to no row.
							Dim idPreisBahn As Int32 = CType("0" & Trim(arrIDs(i)), Int32)
							DorlaVex.C_Data.ExecuteSQL("DELETE FROM VERTRAG_PREIS_BAHN WHERE ID=" & idPreisBahn)
							bolDelete = True
							DorlaVex.C_Data.Commit()
						Catch ex As Exception
							LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.TypError, "", "")
							DorlaVex.C_Data.Rollback()
						End Try
					Next
				End If
			Else
				bolDelete = False
			End If
		End If

		Return (bolDelete)
	End Function
	''' <summary>
	''' Runs the four-step creation wizard and returns True only after step 4 finishes.
	''' pIdVertragKopf is ByRef: pass 0 to create a new head, and on return it holds the head ID.
	''' show is 1 when a step was confirmed and 0 when it was cancelled, and Step0 += show advances
	''' or stays. Example: Step0 = 2 with show = 1 moves to step 3.
	''' </summary>
	Public Shared Function New_Vertrag(ByRef pMainFormByRef As Object, ByRef pIdVertragKopf As Int32, ByVal pTypKatAdr As String) As Boolean
		Dim show As Integer
		Dim lngRet As Boolean = False
		Dim ID_ADR As Int32 = 0
		Dim Step0 As Integer = 1
		Dim strTitel As String = ""
		Do
			Select Case Step0
				Case 1
					' Step 1 lets the user pick the partner address. ID_ADR comes back through
					' ByRef and is used later when the head is inserted and for the caption title.
					show = IIf(ShowPartner("Schritt 1 von 4", pIdVertragKopf, pTypKatAdr, ID_ADR), 1, 0)
				Case 2
					' The head is inserted only once, on the first pass through step 2. The
					' procedure returns the new ID in the first cell of its first row.
					If pIdVertragKopf = 0 Then
						pIdVertragKopf = DorlaVex.C_Data.Table("wfp_VERTRAG_KOPF_INS",
						{C_Data.ParBindInt32("pIdAcl", LanviVo.C_SharedData.ID_ACL),
						C_Data.ParBindInt32("pIdUsers", LanviVo.C_SharedData.ID_User),
						C_Data.ParBindInt32("pIdUsersAnderung", LanviVo.C_SharedData.ID_User),
						C_Data.ParBindNVarCh("pNummer", 50, ""), C_Data.ParBindNVarCh("pTypKatAdr", 10, pTypKatAdr)}).Rows(0).Item(0)
						' A cancelled or empty partner choice (ID_ADR = 0) is written as SQL NULL
						' rather than as ID 0. UpdateVertagAdrData then copies the address's
						' payment and delivery defaults, and UpdateDefaultZusText fills the two
						' default additional texts.
						DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_ADR_KU = " & If(ID_ADR = 0, "NULL", ID_ADR) & " WHERE ID = " & pIdVertragKopf)
						UpdateVertagAdrData(pIdVertragKopf, ID_ADR)
						UpdateDefaultZusText(pIdVertragKopf)
					End If

					' ShowKopf may replace pIdVertragKopf with the ID the head editor reports
					' through GetNewID.
					show = IIf(ShowKopf("Schritt 2 von 4   " & strTitel, pIdVertragKopf, pMainFormByRef, pTypKatAdr, ID_ADR), 1, 0)

				Case 3

					show = IIf(ShowMengen("Schritt 3 von 4   " & strTitel, pIdVertragKopf, pMainFormByRef, pTypKatAdr), 1, 0)

				Case 4
					show = IIf(ShowPreis("Schritt 4 von 4   " & strTitel, pIdVertragKopf, pMainFormByRef, pTypKatAdr), 1, 0)
			End Select
			' The caption suffix "NUMMER - KURZBEZEICHNUNG" is looked up once, on the first pass
			' where a partner is known, and reused in the captions of steps 2 to 4.
			If ID_ADR > 0 AndAlso strTitel = "" Then
				Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT NUMMER, KURZBEZEICHNUNG FROM ADR WHERE ID = " & ID_ADR)
				If dt.Rows.Count > 0 Then
					strTitel = String.Format("{0} - {1}", dt.Rows(0).Item("NUMMER").ToString(), dt.Rows(0).Item("KURZBEZEICHNUNG").ToString())
				End If
				dt = Nothing
			End If


			' Cancelling step 1 just leaves, because no head exists yet. Cancelling any later step
			' deletes the head without asking, so no half-created contract remains, and the wizard
			' returns False.
			If show = 0 Then
				If Step0 = 1 Then
					Exit Do
				Else
					' If that delete fails, the jump to WhEnd adds show = 0 to Step0, so the loop
					' shows the same step again instead of exiting.
					If Not delete(pIdVertragKopf, False) Then GoTo WhEnd
					Exit Do
				End If
			End If

			Select Case Step0
				Case 2
					' After the head is confirmed, the certificate rows are rebuilt because the
					' delivery dates entered in step 2 decide which address certificates are
					' valid.
					UpdateAdrZertificate(pIdVertragKopf, ID_ADR)
				Case 4
					' When the wizard finishes, the default deduction model for "ABSCHLAG_" &
					' pTypKatAdr is looked up, and its lines are copied into VERTRAG_ABSCHLAG for
					' the new head in LINE order. Without a default model no deductions are
					' created.
					Dim dtModels As DataTable = DorlaVex.C_Data.Table(C_Uni.StandardModel("ABSCHLAG_" & pTypKatAdr))
					If dtModels.Rows.Count > 0 Then
						DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_ABSCHLAG (ID_VERTRAG_KOPF,ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT) " &
											" SELECT " & pIdVertragKopf & ",ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT " &
											"FROM MODELS_ABSCHLAG WHERE ID_MODELS = " & dtModels.Rows(0).Item(0) & " ORDER BY LINE")
					End If
					dtModels = Nothing

					lngRet = True
					Exit Do
			End Select


WhEnd:
			' WhEnd is reached after steps 1 to 3 and after a failed delete. Adding 1 moves to the
			' next step, and adding 0 repeats the current one.
			Step0 += show
		Loop

		Return (lngRet)

	End Function
	''' <summary>
	''' Shows the price editor for one contract in a modal XtraForm. The editor type comes from
	''' GetPreisEditControl (rail or standard). Always returns True, so cancelling this step in the
	''' wizard never triggers deletion.
	''' </summary>
	Private Shared Function ShowPreis(ByVal pAddCaption As String, ByVal pIdVertragKopf As Int32, ByRef pMainFormByRef As Object, ByVal typKat As String) As Boolean
		Dim lngRet As Boolean = False
		Dim frm As DevExpress.XtraEditors.XtraForm = New DevExpress.XtraEditors.XtraForm
		frm.StartPosition = FormStartPosition.CenterScreen
		frm.Icon = pMainFormByRef.Icon
		frm.Name = "Vertrag_ShowPreis"
		frm.MinimizeBox = False
		frm.MaximizeBox = True
		Dim ctrl As ucBaseVertragPreis_Edit = GetPreisEditControl(pIdVertragKopf, typKat)
		ctrl.Run(pIdVertragKopf, False, True, typKat)
		frm.Controls.Add(ctrl)
		frm.Text = "Preise" & StrDup(10, " ") & pAddCaption
		With frm.Controls(0)
			' The form size is the editor's designed size scaled by the factor
			' C_Layout.GetResisePercentage gives for the active look and feel. That scaled size
			' also becomes the minimum size before the editor is docked to fill.
			frm.Width = CType(.Width * LanviVo.C_Layout.GetResisePercentage(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel), Int32)
			frm.Height = CType(.Height * LanviVo.C_Layout.GetResisePercentage(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel), Int32)
			.Dock = DockStyle.Fill
			frm.MinimumSize = frm.Size
		End With
		' LoadFormDX runs before ShowDialog and SaveFormDX after it. Each wizard step gives its
		' form a different Name ("Vertrag_ShowPreis", "Vertrag_ShowMengen", "Vertrag_ShowKopf").
		LanviVo.C_Position.LoadFormDX(frm)
		frm.ShowDialog()
		LanviVo.C_Position.SaveFormDX(frm)
		frm.Dispose()

		lngRet = True

		Return (lngRet)

	End Function

	''' <summary>
	''' Same dialog construction as ShowPreis, with the quantity editor ucVertragMengen_edit. Also
	''' always returns True.
	''' </summary>
	Private Shared Function ShowMengen(ByVal pAddCaption As String, ByVal pIdVertragKopf As Int32, ByRef pMainFormByRef As Object, ByVal pTypKat As String) As Boolean
		Dim lngRet As Boolean = False
		Dim frm As DevExpress.XtraEditors.XtraForm = New DevExpress.XtraEditors.XtraForm
		frm.StartPosition = FormStartPosition.CenterScreen
		frm.Icon = pMainFormByRef.Icon
		frm.Name = "Vertrag_ShowMengen"
		frm.MinimizeBox = False
		frm.MaximizeBox = True
		Dim ctrl As New ucVertragMengen_edit
		ctrl.Run(pIdVertragKopf, False, True, pTypKat)
		frm.Controls.Add(ctrl)
		frm.Text = "Mengen" & StrDup(10, " ") & pAddCaption
		With frm.Controls(0)
			frm.Width = CType(.Width * LanviVo.C_Layout.GetResisePercentage(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel), Int32)
			frm.Height = CType(.Height * LanviVo.C_Layout.GetResisePercentage(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel), Int32)
			.Dock = DockStyle.Fill
			frm.MinimumSize = frm.Size
		End With
		frm.PerformLayout()
		LanviVo.C_Position.LoadFormDX(frm)
		frm.ShowDialog()
		LanviVo.C_Position.SaveFormDX(frm)
		frm.Dispose()

		lngRet = True

		Return (lngRet)

	End Function
	''' <summary>
	''' Shows the head editor modally. The return value is the editor's bolChange after the dialog
	''' closes, which the wizard treats as confirm (True) or cancel (False). pIdKopf is updated from
	''' the editor's GetNewID.
	''' </summary>
	Private Shared Function ShowKopf(ByVal pAddCaption As String, ByRef pIdKopf As Int32, ByRef pMainFormByRef As Object, ByVal pTypKat As String, ByVal pIdAdr As Int32) As Boolean
		Dim lngRet As Boolean = False
		Dim frm As DevExpress.XtraEditors.XtraForm = New DevExpress.XtraEditors.XtraForm
		frm.StartPosition = FormStartPosition.CenterScreen
		frm.Icon = pMainFormByRef.Icon
		frm.Name = "Vertrag_ShowKopf"
		frm.MinimizeBox = False
		frm.MaximizeBox = True
		With frm
			Dim ctrl As New ucVertragKopf_edit
			ctrl.Run(pIdKopf, False, True, pTypKat, pIdAdr, True)
			Dim bolChange As Boolean = ctrl.bolChange
			.Controls.Add(ctrl)
			.Text = "Kopf" & StrDup(10, " ") & pAddCaption
			With .Controls(0)
				frm.Width = CType(.Width * LanviVo.C_Layout.GetResisePercentage(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel), Int32)
				frm.Height = CType(.Height * LanviVo.C_Layout.GetResisePercentage(DevExpress.LookAndFeel.UserLookAndFeel.Default.ActiveLookAndFeel), Int32)
				.Dock = DockStyle.Fill
				frm.MinimumSize = frm.Size
			End With
			.PerformLayout()
			LanviVo.C_Position.LoadFormDX(frm)
			.ShowDialog()
			LanviVo.C_Position.SaveFormDX(frm)
			' Both values are read from the control inside the form after ShowDialog returns and
			' before Dispose, because the editor object is released once the form is disposed.
			lngRet = CType(.Controls(0), ucVertragKopf_edit).bolChange
			pIdKopf = CType(.Controls(0), ucVertragKopf_edit).GetNewID
		End With
		frm.Dispose()

		Return (lngRet)

	End Function

	''' <summary>
	''' Reads the head's current customer and framework-contract flag, then opens the address search
	''' preselected on that customer. When the user confirms, the address-dependent head fields, the
	''' place of fulfillment (for "KU" only), the certificates and the change stamp are updated.
	''' ID_ADR is ByRef and is reset to 0 first.
	''' </summary>
	Public Shared Function ShowPartner(addCaption As String, ID_Kopf As Int32, typ As String, ByRef ID_ADR As Int32) As Boolean


		Dim ret As Boolean = False
		ID_ADR = 0
		Dim bolRahmen As Boolean
		Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_KU,IST_RAHMENVERTRAG FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & ID_Kopf)
		If dt.Rows.Count > 0 Then
			' "0" & value covers DBNull: a null customer gives "0" and so 0, and 345 gives "0345"
			' and so 345 through implicit conversion.
			ID_ADR = "0" & dt.Rows(0).Item("ID_ADR_KU").ToString()
			bolRahmen = Not IsDBNull(dt.Rows(0).Item("IST_RAHMENVERTRAG")) AndAlso CType(dt.Rows(0).Item("IST_RAHMENVERTRAG"), Boolean)
		End If
		dt = Nothing

		Dim search As New F_Adresse_Suchen
		search.ShowAuswahlOhneButton = True
		' The help key is built from the type and the flag: typ "KU" gives "ADR_KU_HELP", or
		' "ADR_KU_RAHMENVERTRAG_HELP" for a framework contract. The search may change ID_ADR
		' through its ByRef argument.
		If search.Run(False, ID_ADR, "ADR_" & typ & IIf(bolRahmen, "_RAHMENVERTRAG", "") & "_HELP", addCaption, C_SharedData.ID_ACL) Then
			UpdateVertagAdrData(ID_Kopf, ID_ADR)
			' Only type "KU" copies the partner's location into the place-of-fulfillment columns.
			If (typ = "KU") Then
				UpdateaAdrErfullungsort(ID_Kopf, ID_ADR)
			End If
			UpdateAdrZertificate(ID_Kopf, ID_ADR)
			ret = True
			VERTRAG_KOPF_ANDERUNG(ID_Kopf)
		End If
		search.Dispose()
		Return (ret)

	End Function
	''' <summary>
	''' Chooses the price editor by contract kind: a head whose address category has a rail category
	''' (IsBahnVertrag) gets ucVertragPreisBahn_edit, and any other gets ucVertragPreis_edit for the
	''' given category type.
	''' </summary>
	Public Shared Function GetPreisEditControl(pIdVertragKopf As Integer, TypKatAdr As String) As ucBaseVertragPreis_Edit
		Dim ctrl As ucBaseVertragPreis_Edit
		If IsBahnVertrag(pIdVertragKopf) Then
			ctrl = New ucVertragPreisBahn_edit
		Else
			ctrl = New ucVertragPreis_edit(TypKatAdr)
		End If
		Return ctrl
	End Function
#End Region
#Region "Separate Functionalität"
	''' <summary>
	''' Returns the LANGUAGE stored on the head, or "" when the head does not exist or has no
	''' language.
	''' </summary>
	Public Shared Function getLanguage(pIdVertragKopf As Int32) As String

		' "ID=0" & id produces a numeric literal such as "=042" for ID 42, which SQL reads as 42.
		' An ID of 0 becomes "=00" and matches nothing.
		Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.LANGUAGE FROM VERTRAG_KOPF LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
											   " WHERE VERTRAG_KOPF.ID=0" & pIdVertragKopf)

		If dt.Rows.Count > 0 AndAlso (dt.Rows(0).Item("LANGUAGE").ToString() <> "") Then
			Return dt.Rows(0).Item("LANGUAGE").ToString()
		End If
		dt = Nothing
		Return ""

	End Function
#End Region
#Region "Report handling"
	''' <summary>
	''' Builds the report for a comma-separated list of heads. The language comes from the first
	''' head, and selection texts are generated for all heads in the list. Returns Nothing only when
	''' a custom template fails to load.
	''' </summary>
	Public Shared Function GenerateReport(IDs_Kopf As String, strReportTemplatePath As String) As DevExpress.XtraReports.UI.XtraReport

		Dim pLanguage As String = ""
		Dim arrIDs() As String = Split(IDs_Kopf, ",")
		If arrIDs.Length > 0 Then
			' Split always yields at least one element, and the "0" prefix turns an empty first
			' entry into ID 0, for which getLanguage returns "".
			pLanguage = getLanguage(CType("0" & arrIDs(0), Int32))
		End If
		' No template path, or a path to a file that does not exist, falls back to the built-in
		' selection report with no template.
		If strReportTemplatePath = "" OrElse Not IO.File.Exists(strReportTemplatePath) Then
			Return (C_Reports.Get_R_Vertrag_Selektionen("", IDs_Kopf, GenTableSelectionTexts(IDs_Kopf, pLanguage)))
		Else
			' A template whose file name starts with "CUST_VERTRAG_" (case-insensitive) is loaded
			' as a custom add-on report for the first head only, but the full ID list is still
			' passed along. Any other file is used as a template for the standard report.
			If (New IO.FileInfo(strReportTemplatePath).Name.ToUpper().StartsWith("CUST_VERTRAG_", StringComparison.CurrentCultureIgnoreCase)) Then
				'Custom
				Dim idVertragKopf As Integer = 0
				Dim arrIDsVert() As String = Split(IDs_Kopf, ",")
				If arrIDsVert.Length > 0 Then
					idVertragKopf = CType("0" & arrIDsVert(0), Int32)
				End If
				Try
					' The report's display name is set to the template file name. Load errors are
					' shown with the template path and produce Nothing instead of an exception.
					Dim cust As DevExpress.XtraReports.UI.XtraReport = C_Reports.Get_R_CustAddon(strReportTemplatePath, idVertragKopf, 0, IDs_Kopf)
					cust.DisplayName = IO.Path.GetFileName(strReportTemplatePath)
					Return cust
				Catch ex As Exception
					C_MssgBox.Meldung("FE-G1-14{" & vbCrLf &
						   "Custom Report aus Vorlage, Vorlage Pfad [" & strReportTemplatePath & "]" & vbCrLf & vbCrLf &
						   ex.Message & "}", ucMssgBoxTyp.TypError, "", "")
					Return Nothing
				End Try

			Else
				'default
				Return (C_Reports.Get_R_Vertrag_Selektionen(strReportTemplatePath, IDs_Kopf, GenTableSelectionTexts(IDs_Kopf, pLanguage)))
			End If
		End If

	End Function
#End Region
	''' <summary>
	''' True when the head's address category has a rail category (ID_T_BAHN_KAT not null). Returns
	''' False for a missing head or category, because the inner join then returns no row.
	''' </summary>
	Public Shared Function IsBahnVertrag(ID_Kopf As Int32) As Boolean
		Dim dt As DataTable = DorlaVex.C_Data.Table(" SELECT T_KAT_ADRESS.ID_T_BAHN_KAT " &
		" FROM VERTRAG_KOPF " &
		" INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
		" WHERE VERTRAG_KOPF.ID" & " =0" & ID_Kopf)
		If dt.Rows.Count > 0 Then
			Return (Not IsDBNull(dt.Rows(0).Item("ID_T_BAHN_KAT")))
		End If
		dt = Nothing
		Return (False)
	End Function

	''' <summary>
	''' Stamps the current user and the server time as the last change for every contract in the
	''' IN list: IDs, or a subquery that selects them (the serial changes pass one).
	''' </summary>
	Public Shared Sub VERTRAG_KOPF_ANDERUNG(ByVal ID_VERTRAG_KOPF As String)
		DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE() " &
		 " WHERE ID IN (" & ID_VERTRAG_KOPF & ")")

	End Sub
	''' <summary>
	''' Normalizes a comma-separated ID list into a form that can go safely into SQL: parts are
	''' trimmed, blank parts are dropped, and each part is converted to Int32 and back. Example: "
	''' 5, ,12 " becomes "5,12". A non-numeric part throws an InvalidCastException.
	''' </summary>
	Private Shared Function IdList(ByVal IDs As String) As String
		Dim ret As String = ""
		For Each part As String In Split(IDs, ",")
			If Trim(part) <> "" Then
				ret &= If(ret = "", "", ",") & CType(Trim(part), Int32).ToString()
			End If
		Next
		Return ret
	End Function
	''' <summary>
	''' Gives the new contract its own copy of the source contract's place-of-fulfillment geo point
	''' instead of sharing the source's GEO_POSITION row. The TOP 1 subquery limits this to at most
	''' one point.
	''' </summary>
	Public Shared Sub CopygeoPosition(IdVertragOld As Integer, IdVertragNew As Integer)
		Dim dtGeoPos As DataTable = DorlaVex.C_Data.Table("SELECT GEO_POSITION.GEO.STY As LATITUDE, GEO_POSITION.GEO.STX as LONGITUDE,GEO_POSITION.GEO.STSrid  AS SRID " &
												   " FROM GEO_POSITION WHERE ID IN (SELECT TOP 1 ID_GEO_POSITION_ES FROM VERTRAG_KOPF WHERE ID = " & IdVertragOld & ")")
		For z As Integer = 0 To dtGeoPos.Rows.Count - 1
			' The stored point is read as latitude, longitude and SRID, transformed to WGS84, and
			' then rebuilt as SQL geometry in the application's STANDART_SRID.
			Dim pCoord As GalleZa.C_CoordWGS84 = CalneRio.C_Map.TransformCoordinateToWGS84(dtGeoPos.Rows(z)("LATITUDE").ToString, dtGeoPos.Rows(z)("LONGITUDE").ToString, dtGeoPos.Rows(z)("SRID").ToString)
			Dim pGeo As New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Int32)("STANDART_SRID"))
			Dim StrGetoSql As String = pGeo.GetSQL_Geometry_Point(New GalleZa.GeoPoint(pCoord.Latitude, pCoord.Longitude))
			' INSERT and UPDATE go in one batch so that SCOPE_IDENTITY() still refers to the
			' GEO_POSITION row just inserted when the new head is linked to it.
			DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " & " VALUES (" & LanviVo.C_SharedData.ID_User & "," &
										 LanviVo.C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & StrGetoSql & ") " &
										 "UPDATE VERTRAG_KOPF Set ID_GEO_POSITION_ES = (Select SCOPE_IDENTITY()) WHERE ID = " & IdVertragNew)


		Next
		dtGeoPos = Nothing
	End Sub
	''' <summary>
	''' Deep-copies contract ID_Source into a new head of a category the user may pick. It copies
	''' the head, free fields, goods, quantities with plans, certificates, rail prices and stations,
	''' prices, billing rows and deductions, then runs a custom copy procedure. Returns True with
	''' ID_new set, or False when the user cancels or no number can be generated.
	''' </summary>
	Public Shared Function Copy(ByRef MainForm As DevExpress.XtraBars.Ribbon.RibbonForm, ByVal ID_Source As Int32, ByRef ID_new As Integer) As Boolean
		Dim ret As Boolean = False

		Dim arrTxt As Collection = WfpLocCore.C_Loc.LoadColString(0, "696,945", "")
		Dim TypKatAdr As String = ""
		Dim ID_Target As Int32 = 0
		Dim VertNr As String = ""
		Dim Sql As String = "SELECT ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE ID = " & ID_Source
		' The source category is the preselection. Only categories that are not disallowed
		' (UNZULASSIG) and are marked as invoice categories (IST_RECHNUNG) are offered.
		Dim ID_T_KatAdress As Int32 = DorlaVex.C_Data.Table(Sql).Rows(0).Item("ID_T_KAT_ADRESS")
		Sql = "SELECT ID,ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) AS LANG ,TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR"

		Dim i As Integer = 0
		Dim dt As DataTable = DorlaVex.C_Data.Table(Sql)
		Sql = ""
		For step0 As Integer = 0 To dt.Rows.Count - 1
			' A category is offered only if the user's rights node "HOLZVERTRAGE_<TYP>" is visible
			' and not read-only. Each one becomes a "SELECT id AS ID, 'name' AS LANG" line joined
			' with UNION ALL, and quotes in the name are doubled.
			If LanviVo.C_Rights.IsNodeVisible("HOLZVERTRAGE_" & dt.Rows(step0).Item("TYP")) And Not LanviVo.C_Rights.IsNodeReadOnly("HOLZVERTRAGE_" & dt.Rows(step0).Item("TYP")) Then

				Sql &= If(Sql = "", "", " UNION ALL ") & "SELECT " & dt.Rows(step0).Item("ID") & " AS ID, '" & Replace(dt.Rows(step0).Item("LANG").ToString(), "'", "''") & "' AS LANG"
				i += 1
			End If
		Next
		dt = Nothing

		Sql = "SELECT * FROM (" & Sql & ") AVAILABLE_KAT"
		' The choice grid appears only when more than one category is allowed. With exactly one,
		' the source category is kept without asking. Cancelling the grid ends Copy with False.
		If i > 1 Then
			If Not LanviVo.C_Position.GridHelp(MainForm, arrTxt("945"), ID_T_KatAdress, Sql) Then Exit Function
		End If
		' Stops before anything is inserted if the target category has no usable default numbering
		' setting.
		If Not CheckGenVertragNummer(ID_T_KatAdress, False) Then Exit Function
		Dim bolAdrExist As Boolean = True
		' Checks whether the source's customer also belongs to the target category. If not, the
		' user is informed, and the customer and contact columns are left out of the head copy
		' below.
		bolAdrExist = CInt(DorlaVex.C_Data.Table("SELECT COUNT(ADR.ID) FROM ADR" & " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" & "   WHERE ADR_KAT.ID_T_KAT_ADRESS = 0" & ID_T_KatAdress & " and ADR.ID IN ( SELECT ID_ADR_KU FROM VERTRAG_KOPF WHERE ID = " & ID_Source & "  )").Rows(0).Item(0)) > 0
		If Not bolAdrExist Then
			LanviVo.C_MssgBox.Meldung("IN-VT-01", ucMssgBoxTyp.TypInformation, "", "")
		End If
		'Vertrag Nummer generieren
		Sql = "SELECT TYP FROM T_KAT_ADRESS WHERE ID=  " & ID_T_KatAdress
		TypKatAdr = DorlaVex.C_Data.Table(Sql).Rows(0).Item("TYP")

		Sql = "SELECT * FROM VERTRAG_KOPF WHERE ID = " & ID_Source

		' The new head is inserted with an empty number and the target category type. GenerateName
		' then assigns a number, automatically or by asking the user, because bolInBackground is
		' True.
		ID_Target = DorlaVex.C_Data.Table("wfp_VERTRAG_KOPF_INS", {C_Data.ParBindInt32("pIdAcl", LanviVo.C_SharedData.ID_ACL),
		C_Data.ParBindInt32("pIdUsers", LanviVo.C_SharedData.ID_User),
		C_Data.ParBindInt32("pIdUsersAnderung", LanviVo.C_SharedData.ID_User),
		C_Data.ParBindNVarCh("pNummer", 50, VertNr),
		C_Data.ParBindNVarCh("pTypKatAdr", 10, TypKatAdr)}).Rows(0).Item(0)
		VertNr = GenerateName(ID_Target, True, False)
		' Without a number the new head is removed again without confirmation, and Copy returns
		' False.
		If VertNr = "" Then
			delete(ID_Target, False)
			ret = False
		Else
			Dim bolGeo As Boolean = False

			Dim dtMQ As DataTable = DorlaVex.C_Data.Table(Sql)
			Sql = "UPDATE VERTRAG_KOPF SET "
			For step0 = 0 To dtMQ.Columns.Count - 1
				Dim col As String = dtMQ.Columns(step0).ColumnName
				Select Case col
					' The excluded columns are identity, audit, document, signature, status and
					' lock fields, which the new head must keep as set by the insert. The two
					' If(...) entries collapse to "" (matching no column) when the customer exists
					' in the target category, so ID_ADR_KU and ID_ADR_ANSPP_KU are copied only in
					' that case.
					Case "ID", "NUMMER", "ID_ACL", "ID_USERS",
						"ID_USERS_ANDERUNG", "ID_T_KAT_ADRESS", If(bolAdrExist, "", "ID_ADR_KU"), If(bolAdrExist, "", "ID_ADR_ANSPP_KU"),
					 "DATUM", "DATUM_ANDERUNG", "GUID", "DOKUMENT", "DOKUMENT_FILE", "LAST_TEMPLATE_PATH", "UNTERSCHRIFT", "UNTERSCHRIFT_2", "ROW_VERSION",
						 "DATUM_GESPERRT", "ID_USERS_GESPERRT", "DATUM_FREIGABE", "ID_USERS_FREIGABE", "ID_USERS_ABGESCHLOSSEN",
					 "DATUM_ABGESCHLOSSEN", "ACL_EMPTY", "IST_RAHMENVERTRAG"

					' The geo reference is not copied as an ID. CopygeoPosition creates a separate
					' point afterwards.
					Case "ID_GEO_POSITION_ES"
						bolGeo = True
					Case Else
						' Every other column is set by a correlated subquery on the source row. A
						' comma is added unless the SQL still ends in " SET ", which is the case
						' for the first column.
						Sql &= If(Strings.Right(Sql, 5) = " SET ", "", ",") & dtMQ.Columns(step0).ColumnName & " = (SELECT " & dtMQ.Columns(step0).ColumnName & " FROM VERTRAG_KOPF WHERE ID = " & ID_Source & ")"
				End Select
			Next
			dtMQ = Nothing
			Sql &= " WHERE ID = " & ID_Target
			DorlaVex.C_Data.ExecuteSQL(Sql)
			If bolGeo = True Then
				CopygeoPosition(ID_Source, ID_Target)
			End If
			' Updates, and does not insert, the target's VERTRAG_KOPF_FREE row, so the free fields
			' are copied only if a row for the target head already exists. The column list comes
			' from a TOP 1 read of the table's schema.
			Sql = "SELECT TOP 1 * FROM VERTRAG_KOPF_FREE"
			dtMQ = DorlaVex.C_Data.Table(Sql)
			Sql = ""
			For step0 = 0 To dtMQ.Columns.Count - 1
				Select Case dtMQ.Columns(step0).ColumnName
					Case "ID", "ID_VERTRAG_KOPF",
					 "ROW_VERSION"

					Case Else
						Sql &= IIf(Sql = "", "", ",") & dtMQ.Columns(step0).ColumnName & " = (SELECT " & dtMQ.Columns(step0).ColumnName & " FROM VERTRAG_KOPF_FREE WHERE ID_VERTRAG_KOPF = " & ID_Source & ")"
				End Select
			Next
			dtMQ = Nothing
			DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF_FREE SET " & Sql & " WHERE ID_VERTRAG_KOPF = " & ID_Target)

			' The UPDATE template for goods rows uses the placeholder @@@@@, which is replaced per
			' row by the source row's ID, so the same column list serves every row.
			Dim dtWaren As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_WAREN WHERE ID_VERTRAG_KOPF = " & ID_Source)
			Dim idWarenNew As New ArrayList
			If dtWaren.Rows.Count > 0 Then
				Sql = "SELECT TOP 1 * FROM VERTRAG_WAREN"
				Dim dtWKopf = DorlaVex.C_Data.Table(Sql)
				Sql = ""

				For step0 = 0 To dtWKopf.Columns.Count - 1
					Dim col As String = dtWKopf.Columns(step0).ColumnName
					Select Case col
						Case "ID", "ID_VERTRAG_KOPF"

						Case Else
							Sql &= IIf(Sql = "", "", ",") & dtWKopf.Columns(step0).ColumnName & " = (SELECT " & dtWKopf.Columns(step0).ColumnName & " FROM VERTRAG_WAREN WHERE ID = @@@@@)"
					End Select
				Next
				dtWKopf = Nothing

				' A new goods row is created through its insert procedure for the target head.
				' idWarenNew(Step1) lines up with the source row at the same index.
				For Step1 As Integer = 0 To dtWaren.Rows.Count - 1
					idWarenNew.Add(DorlaVex.C_Data.Table("wfp_VERTRAG_WAREN_INS", {C_Data.ParBindInt32("pIdVertragKopf", ID_Target)}).Rows(0).Item(0))
					DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_WAREN SET " & Replace(Sql, "@@@@@", dtWaren.Rows(Step1).Item("ID").ToString()) & " WHERE ID = " & idWarenNew(Step1))
				Next
			End If


			'Mengen
			Dim dtVMengen As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & ID_Source)
			Dim idVMengenNew As New ArrayList
			If dtVMengen.Rows.Count > 0 Then



				' Three templates (quantities, plans, plan quantities) are built once, each
				' leaving out its own ID and its parent key. The parent key is then supplied from
				' the newly created parent row.
				Sql = "SELECT TOP 1 * FROM VERTRAG_MENGEN"
				Dim dtVMenge = DorlaVex.C_Data.Table(Sql)
				Sql = ""
				For step0 = 0 To dtVMenge.Columns.Count - 1
					Dim col As String = dtVMenge.Columns(step0).ColumnName
					Select Case col
						Case "ID", "ID_VERTRAG",
						 "GUID"

						Case Else
							Sql &= IIf(Sql = "", "", ",") & dtVMenge.Columns(step0).ColumnName & " = (SELECT " & dtVMenge.Columns(step0).ColumnName & " FROM VERTRAG_MENGEN WHERE ID = @@@@@)"
					End Select
				Next
				dtVMenge = Nothing

				Dim SqlPlan As String = "SELECT TOP 1 * FROM VERTRAG_PLAN"
				Dim dtVMengenPl As DataTable = DorlaVex.C_Data.Table(SqlPlan)
				SqlPlan = ""
				For step0 = 0 To dtVMengenPl.Columns.Count - 1
					Dim col As String = dtVMengenPl.Columns(step0).ColumnName
					Select Case col
						Case "ID", "ID_VERTRAG_MENGEN"

						Case Else
							SqlPlan &= IIf(SqlPlan = "", "", ",") & dtVMengenPl.Columns(step0).ColumnName & " = (SELECT " & dtVMengenPl.Columns(step0).ColumnName & " FROM VERTRAG_PLAN WHERE ID = @@@@@)"
					End Select
				Next
				dtVMengenPl = Nothing

				Dim SqlVPM As String = "SELECT TOP 1 * FROM VERTRAG_PLAN_MENGE"
				Dim dtVPM = DorlaVex.C_Data.Table(SqlVPM)
				SqlVPM = ""
				For step0 = 0 To dtVPM.Columns.Count - 1
					Dim col As String = dtVPM.Columns(step0).ColumnName
					Select Case col
						Case "ID", "ID_VERTRAG_PLAN"

						Case Else
							SqlVPM &= IIf(SqlVPM = "", "", ",") & dtVPM.Columns(step0).ColumnName & " = (SELECT " & dtVPM.Columns(step0).ColumnName & " FROM VERTRAG_PLAN_MENGE WHERE ID = @@@@@)"
					End Select
				Next
				dtVPM = Nothing

				' Copies the hierarchy top-down: each new quantity row gets new plan rows under
				' it, and each new plan gets new plan-quantity rows. The old-to-new ID lists at
				' each level keep the parent links consistent.
				For step0 As Integer = 0 To dtVMengen.Rows.Count - 1
					idVMengenNew.Add(DorlaVex.C_Data.Table("wfp_VERTRAG_MENGEN_INS", {C_Data.ParBindInt32("pIdVertragKopf", ID_Target)}).Rows(0).Item(0))
					DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_MENGEN SET " & Replace(Sql, "@@@@@", dtVMengen.Rows(step0).Item("ID").ToString()) & " WHERE ID = " & idVMengenNew(step0))
					Dim dtVPlan As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_PLAN WHERE ID_VERTRAG_MENGEN = " & dtVMengen.Rows(step0).Item("ID"))
					Dim idVPlanNew As New ArrayList
					If dtVPlan.Rows.Count > 0 Then
						For step1 As Integer = 0 To dtVPlan.Rows.Count - 1
							idVPlanNew.Add(DorlaVex.C_Data.Table("wfp_VERTRAG_PLAN_INS", {C_Data.ParBindInt32("ID_MENGEN", idVMengenNew(step0))}).Rows(0).Item(0))
							DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PLAN SET " & Replace(SqlPlan, "@@@@@", dtVPlan.Rows(step1).Item("ID").ToString()) & " WHERE ID = " & idVPlanNew(step1))
							Dim dtPlMenge As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_PLAN_MENGE WHERE ID_VERTRAG_PLAN= " & dtVPlan.Rows(step1).Item("ID"))
							Dim idPlMenge As New ArrayList
							If dtPlMenge.Rows.Count > 0 Then
								For step2 As Integer = 0 To dtPlMenge.Rows.Count - 1
									' The plan-quantity insert procedure takes no parent, so
									' ID_VERTRAG_PLAN is set explicitly in the UPDATE that
									' follows, together with the copied columns.
									idPlMenge.Add(DorlaVex.C_Data.Table("wfp_VERTRAG_PLAN_MENGE_INS", {}).Rows(0).Item(0))
									DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PLAN_MENGE SET ID_VERTRAG_PLAN = " & idVPlanNew(step1) & ", " & Replace(SqlVPM, "@@@@@", dtPlMenge.Rows(step2).Item("ID").ToString()) & " WHERE ID = " & idPlMenge(step2))
								Next
							End If
						Next
					End If

				Next
			End If


			' Certificates are inserted with the source's certificate and percentage. The customer
			' ID is read once to rebuild them afterwards.
			Dim dtZerts As DataTable = DorlaVex.C_Data.Table("SELECT ID, ID_ADR_ZERT, PROZENT FROM VERTRAG_ZERT WHERE ID_VERTRAG_KOPF = " & ID_Source)
			Dim dtKund As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM VERTRAG_KOPF WHERE ID = " & ID_Source)
			Dim idZertNew As New ArrayList
			If dtZerts.Rows.Count > 0 Then


				Sql = "SELECT TOP 1 * FROM VERTRAG_ZERT"
				Dim dtZert = DorlaVex.C_Data.Table(Sql)
				Sql = ""
				For step0 = 0 To dtZert.Columns.Count - 1
					Dim col As String = dtZert.Columns(step0).ColumnName
					Select Case col
						Case "ID", "ID_VERTRAG_KOPF", "ID_ADR_ZERT", "PROZENT"

						Case Else
							Sql &= IIf(Sql = "", "", ",") & dtZert.Columns(step0).ColumnName & " = (SELECT " & dtZert.Columns(step0).ColumnName & " FROM VERTRAG_ZERT WHERE ID = @@@@@)"
					End Select
				Next
				dtZert = Nothing

				For step0 As Integer = 0 To dtZerts.Rows.Count - 1

					idZertNew.Add(DorlaVex.C_Data.Table("wfp_VERTRAG_ZERT_INS",
													{DorlaVex.C_Data.ParBindInt32("pIdVertragKopf", ID_Target),
													DorlaVex.C_Data.ParBindInt32("pIdAdrZert", dtZerts.Rows(step0).Item("ID_ADR_ZERT")),
													DorlaVex.C_Data.ParBindDec("pProzent", 3, 0, dtZerts.Rows(step0).Item("PROZENT"))}))
					' After each insert, UpdateAdrZertificate deletes the target's VERTRAG_ZERT
					' rows and refills them from the customer address valid for the target's
					' delivery period. With no customer it only deletes them.
					If dtKund.Rows.Count > 0 AndAlso dtKund.Rows(0).Item("ID_ADR_KU").ToString() <> "" Then
						UpdateAdrZertificate(ID_Target, dtKund.Rows(0).Item("ID_ADR_KU"))
					Else
						UpdateAdrZertificate(ID_Target, 0)
					End If
				Next
			End If
			'VERTRAG_PREIS_BAHN
			Dim dtVpreisb As DataTable = DorlaVex.C_Data.Table("SELECT TOP 1 * FROM VERTRAG_PREIS_BAHN")
			' Rail prices and rail stations are copied with one INSERT ... SELECT each. The column
			' list is taken from a TOP 1 schema read, which still has columns when the table is
			' empty, and the owning key is replaced by the target ID.
			Sql = ""
			For step0 = 0 To dtVpreisb.Columns.Count - 1
				Dim col As String = dtVpreisb.Columns(step0).ColumnName
				Select Case col
					Case "ID", "ID_VERTRAG"

					Case Else
						Sql &= IIf(Sql = "", "", ",") & dtVpreisb.Columns(step0).ColumnName
				End Select
			Next
			DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_PREIS_BAHN (ID_VERTRAG," & Sql & ")  " & " SELECT  " & ID_Target & ", " & Sql & " FROM VERTRAG_PREIS_BAHN WHERE ID_VERTRAG" & " =0" & ID_Source)
			dtVpreisb = Nothing
			'VERTRAG_KOPF_BAHN_STATION
			Dim dtVkpfBahStation As DataTable = DorlaVex.C_Data.Table("SELECT TOP 1 * FROM VERTRAG_KOPF_BAHN_STATION")
			Sql = ""
			For step0 = 0 To dtVkpfBahStation.Columns.Count - 1
				Dim col As String = dtVkpfBahStation.Columns(step0).ColumnName
				Select Case col
					Case "ID", "ID_VERTRAG_KOPF"

					Case Else
						Sql &= IIf(Sql = "", "", ",") & dtVkpfBahStation.Columns(step0).ColumnName
				End Select
			Next
			DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_KOPF_BAHN_STATION (ID_VERTRAG_KOPF," & Sql & ")  " & " SELECT  " & ID_Target & ", " & Sql & " FROM VERTRAG_KOPF_BAHN_STATION WHERE ID_VERTRAG_KOPF" & " =0" & ID_Source)
			dtVkpfBahStation = Nothing

			' VERTRAG_PREIS_SONSTIGE
			Dim IsPreisSonstime As Boolean = DorlaVex.C_Data.Table("SELECT ID FROM T_KAT_ADRESS" & " WHERE IST_VERTRAG_PREIS_SONSTIGE = 1 AND ID = " & ID_T_KatAdress).Rows.Count = 1
			Dim ExxistAbrech As Boolean = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_ABRECH WHERE ID_VERTRAG_KOPF = " & ID_Source & " AND ID_T_KAT_ADRESS = " & ID_T_KatAdress).Rows.Count <> 0
			' TOP 0 returns only the column schema. The resulting UPDATE template is applied to
			' each source price row through the @@@@@ placeholder.
			Dim dtVpreis As DataTable = DorlaVex.C_Data.Table("SELECT TOP 0 * FROM VERTRAG_PREIS")
			Sql = ""
			For step0 = 0 To dtVpreis.Columns.Count - 1
				Dim col As String = dtVpreis.Columns(step0).ColumnName
				Select Case col
					Case "ID", "ID_VERTRAG", "GUID"

					Case "PREIS"
						If ExxistAbrech Then
							' When billing rows exist for the target category, the copied PREIS is
							' the highest billed price linked to that source price, and falls back
							' to the source price when none was billed.
							Sql &= IIf(Sql = "", "", ",") & dtVpreis.Columns(step0).ColumnName & " = " &
								  "ISNULL((SELECT MAX(VERTRAG_ABRECH_PREIS.PREIS)" &
								  " FROM VERTRAG_ABRECH" &
								  " LEFT JOIN VERTRAG_ABRECH_PREIS ON VERTRAG_ABRECH_PREIS.ID_VERTRAG_ABRECH = VERTRAG_ABRECH.ID" &
								  " WHERE VERTRAG_ABRECH.ID_VERTRAG_KOPF = " & ID_Source & " AND VERTRAG_ABRECH.ID_T_KAT_ADRESS = " & ID_T_KatAdress & " AND VERTRAG_ABRECH_PREIS.ID_VERTRAG_PREIS = @@@@@),(SELECT PREIS FROM VERTRAG_PREIS WHERE ID = @@@@@))"
						Else
							Sql &= IIf(Sql = "", "", ",") & dtVpreis.Columns(step0).ColumnName & " = (SELECT " & dtVpreis.Columns(step0).ColumnName & " FROM VERTRAG_PREIS WHERE ID = @@@@@)"
						End If
					Case "ID_T_MWST"
						' The VAT rate is kept only if it is still allowed and matches the invoice
						' direction and nation (the place-of-fulfillment nation, or else the
						' customer's nation), or has no nation. Otherwise the subquery returns no
						' row and ID_T_MWST becomes NULL.
						Sql &= IIf(Sql = "", "", ",") & dtVpreis.Columns(step0).ColumnName & " = (" &
								"SELECT VERTRAG_PREIS.ID_T_MWST" &
								" FROM VERTRAG_PREIS" &
								" INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_PREIS.ID_VERTRAG" &
								" LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
								" INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" &
								" INNER JOIN T_MWST ON (T_MWST.ID_T_NATIONEN IS NULL OR (T_MWST.IST_AUSGANGSRECHNUNG = T_KAT_ADRESS.IST_AUSGANGSRECHNUNG AND T_MWST.ID_T_NATIONEN = ISNULL(VERTRAG_KOPF.ID_T_NATIONEN_ES,ADR.ID_T_NATIONEN))) AND T_MWST.ID = VERTRAG_PREIS.ID_T_MWST" &
								" WHERE T_MWST.UNZULASSIG = 0 AND VERTRAG_PREIS.ID = @@@@@" &
							")"
					Case Else
						Sql &= IIf(Sql = "", "", ",") & dtVpreis.Columns(step0).ColumnName & " = (SELECT " & dtVpreis.Columns(step0).ColumnName & " FROM VERTRAG_PREIS WHERE ID = @@@@@)"
				End Select
			Next
			dtVpreis = Nothing
			Dim idVPreisNew As New ArrayList
			Dim dtVprLoop As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_PREIS WHERE ID_VERTRAG = " & ID_Source)
			For Step0 As Integer = 0 To dtVprLoop.Rows.Count - 1

				' A new price row is created through its insert procedure for the target, then
				' filled from the source row.
				Dim idVprNew As Integer = DorlaVex.C_Data.Table("wfp_VERTRAG_PREIS_INS",
																					{C_Data.ParBindInt32("pIdVertragKopf", ID_Target)}).Rows(0).Item(0)
				DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET " &
					 Replace(Sql, "@@@@@", dtVprLoop.Rows(Step0).Item("ID")) & " WHERE ID = " & idVprNew)
				' Stores {old ID, new ID} pairs so that billing price rows copied later can point
				' to the new price rows.
				idVPreisNew.Add({dtVprLoop.Rows(Step0).Item("ID"), idVprNew})
			Next
			dtVprLoop = Nothing

			' Billing rows are copied only when the target category uses them. Rows of the target
			' category are skipped when ExxistAbrech, because their prices were already folded
			' into PREIS above.
			If IsPreisSonstime Then
				Dim SqlCols As String
				Dim dtVabLoop As DataTable = DorlaVex.C_Data.Table("SELECT TOP 0 * FROM VERTRAG_ABRECH")
				SqlCols = ""
				For step0 = 0 To dtVabLoop.Columns.Count - 1
					Dim col As String = dtVabLoop.Columns(step0).ColumnName
					Select Case col
						Case "ID", "ID_VERTRAG_KOPF"

						Case Else
							SqlCols &= "," & dtVabLoop.Columns(step0).ColumnName
					End Select
				Next
				dtVabLoop = Nothing
				Dim idVabNew As New ArrayList
				dtVabLoop = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_ABRECH WHERE ID_VERTRAG_KOPF = " & ID_Source &
													  IIf(ExxistAbrech, " AND ID_T_KAT_ADRESS <> " & ID_T_KatAdress, "") &
													  " ORDER BY ID")
				For k As Integer = 0 To dtVabLoop.Rows.Count - 1
					' OUTPUT INSERTED.ID returns the new billing row's ID from the INSERT ...
					' SELECT, which is stored with the source ID as {old, new}.
					Sql = "INSERT INTO VERTRAG_ABRECH (ID_VERTRAG_KOPF" & SqlCols & ") " &
						 "OUTPUT INSERTED.ID " &
						 " SELECT " & ID_Target & SqlCols & " FROM VERTRAG_ABRECH WHERE ID = " & dtVabLoop.Rows(k).Item("ID")
					idVabNew.Add({dtVabLoop.Rows(k).Item("ID"), C_Data.Table(Sql).Rows(0).Item(0)})
				Next
				dtVabLoop = Nothing
				Dim dtVabPrLoop As DataTable = DorlaVex.C_Data.Table("SELECT TOP 0 * FROM VERTRAG_ABRECH_PREIS")
				SqlCols = ""
				For step0 = 0 To dtVabPrLoop.Columns.Count - 1
					Dim col As String = dtVabPrLoop.Columns(step0).ColumnName
					Select Case col
						Case "ID", "ID_VERTRAG_ABRECH", "ID_VERTRAG_PREIS"

						Case Else
							SqlCols &= "," & dtVabPrLoop.Columns(step0).ColumnName
					End Select
				Next
				dtVabPrLoop = Nothing
				' The billing price rows of exactly the billing rows copied above are read, using
				' the same filter, so each one should find its parent in idVabNew.
				dtVabPrLoop = DorlaVex.C_Data.Table("SELECT ID,ID_VERTRAG_ABRECH,ID_VERTRAG_PREIS FROM VERTRAG_ABRECH_PREIS WHERE ID_VERTRAG_ABRECH" &
															" IN (SELECT ID FROM VERTRAG_ABRECH" &
															" WHERE ID_VERTRAG_KOPF = " & ID_Source &
															IIf(ExxistAbrech, " AND ID_T_KAT_ADRESS <> " & ID_T_KatAdress, "") & ") ORDER BY ID")
				For k As Integer = 0 To dtVabPrLoop.Rows.Count - 1
					Dim idVabNewP As Integer = 0
					Dim idVpreisNewP As Integer = 0
					' Maps old IDs to new ones by a linear scan of the pair lists. Example: a
					' source row with billing 7 and price 30, where the pairs hold {7, 107} and
					' {30, 130}, is inserted with 107 and 130. An ID without a pair stays 0.
					For Y As Integer = 0 To idVabNew.Count - 1
						If idVabNew(Y)(0) = dtVabPrLoop.Rows(k).Item("ID_VERTRAG_ABRECH") Then
							idVabNewP = idVabNew(Y)(1)
						End If
					Next
					For Z As Integer = 0 To idVPreisNew.Count - 1
						If idVPreisNew(Z)(0) = dtVabPrLoop.Rows(k).Item("ID_VERTRAG_PREIS") Then
							idVpreisNewP = idVPreisNew(Z)(1)
						End If
					Next
					Sql = "INSERT INTO VERTRAG_ABRECH_PREIS (ID_VERTRAG_ABRECH,ID_VERTRAG_PREIS" & SqlCols & ") " &
							"SELECT " & idVabNewP & "," & idVpreisNewP & SqlCols &
							" FROM VERTRAG_ABRECH_PREIS WHERE ID = " & dtVabPrLoop.Rows(k).Item("ID")
					DorlaVex.C_Data.ExecuteSQL(Sql)
				Next
				dtVabPrLoop = Nothing
			End If
			' Abschläge
			Dim dtVAbschlag As DataTable = DorlaVex.C_Data.Table("SELECT * FROM VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = " & ID_Source)
			' Deductions are inserted through wfp_VERTRAG_ABSCHLAG_INS with the main fields, and
			' empty or DBNull source values are passed as Nothing. The remaining columns follow in
			' the UPDATE below.
			For step0 = 0 To dtVAbschlag.Rows.Count - 1
				Dim IdVertragAbschlag As Int32 = DorlaVex.C_Data.Table("wfp_VERTRAG_ABSCHLAG_INS",
														{C_Data.ParBindInt32("ID_VERTRAG_KOPF", ID_Target),
														C_Data.ParBindInt32("ID_T_ABSCHLAG_TYP", If(IsDBNull(dtVAbschlag.Rows(step0).Item("ID_T_ABSCHLAG_TYP")), Nothing, dtVAbschlag.Rows(step0).Item("ID_T_ABSCHLAG_TYP"))),
														C_Data.ParBindInt32("ID_T_ABSCHLAG", If(IsDBNull(dtVAbschlag.Rows(step0).Item("ID_T_ABSCHLAG")), Nothing, dtVAbschlag.Rows(step0).Item("ID_T_ABSCHLAG"))),
														C_Data.ParBindInt32("LINE", If(IsDBNull(dtVAbschlag.Rows(step0).Item("LINE")), Nothing, dtVAbschlag.Rows(step0).Item("LINE"))),
														C_Data.ParBindNVarCh("BEZEICHNUNG", 50, If(dtVAbschlag.Rows(step0).Item("BEZEICHNUNG").ToString() = "", Nothing, dtVAbschlag.Rows(step0).Item("BEZEICHNUNG").ToString())),
														C_Data.ParBindDec("WERT", 8, 2, If(IsDBNull(dtVAbschlag.Rows(step0).Item("WERT")), Nothing, dtVAbschlag.Rows(step0).Item("WERT").ToString())),
														C_Data.ParBindNVarCh("WERT_LINE", 4000, If(dtVAbschlag.Rows(step0).Item("WERT_LINE").ToString() = "", Nothing, dtVAbschlag.Rows(step0).Item("WERT_LINE").ToString())),
														C_Data.ParBindNVarCh("SUBSET_DEF", 4000, If(dtVAbschlag.Rows(step0).Item("SUBSET_DEF").ToString() = "", Nothing, dtVAbschlag.Rows(step0).Item("SUBSET_DEF").ToString()))}).Rows(0).Item(0)
				' UPDATE ... FROM with a self-join aliased A copies the tax, discount,
				' suppression, base range and revenue flags from the source deduction row to the
				' new one.
				Sql = "UPDATE VERTRAG_ABSCHLAG SET " &
						"MWST_WIE_HOLZ=A.MWST_WIE_HOLZ," &
						"ID_T_MWST=A.ID_T_MWST," &
						"SKONTO=A.SKONTO," &
						"WHEN_0_UNTERDRUCK = A.WHEN_0_UNTERDRUCK," &
						"BASISWERT_VON = A.BASISWERT_VON," &
						"BASISWERT_BIS = A.BASISWERT_BIS," &
						"ERLOESRELEVANT = A.ERLOESRELEVANT" &
						" FROM VERTRAG_ABSCHLAG" &
					  " LEFT JOIN VERTRAG_ABSCHLAG A ON A.ID = " & dtVAbschlag.Rows(step0).Item("ID") & " WHERE VERTRAG_ABSCHLAG.ID = " & IdVertragAbschlag
				DorlaVex.C_Data.ExecuteSQL(Sql)
			Next
			dtVAbschlag = Nothing

			'custom
			DorlaVex.C_Data.ExecuteSQL("cust_wfp_VERTRAG_COPY", {C_Data.ParBindInt32("pID_VERTRAG_KOPF_ORIGINAL", ID_Source),
					C_Data.ParBindInt32("pID_VERTRAG_KOPF_NEW", ID_Target)})
			' Reached after cust_wfp_VERTRAG_COPY has run with source and target IDs, so
			' installation-specific data is copied last, when the standard rows already exist.
			ret = True
			ID_new = ID_Target
		End If


		Return ret
	End Function
	''' <summary>
	''' Calls the custom procedure cust_wfp_VERTRAG_PREIS_UPD with the saved price ID, the current
	''' user and the ACL after a contract price has been saved.
	''' </summary>
	Public Shared Sub CustomUpdAfterVertragPreisSave(pID_VertragPreis As Int32)
		DorlaVex.C_Data.ExecuteSQL("cust_wfp_VERTRAG_PREIS_UPD", DorlaVex.C_Data.ParBindInt32("pID", pID_VertragPreis), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
	End Sub
	''' <summary>
	''' True when no other head uses VertragNummer. Heads with ID ID_VertragKopf are ignored, so a
	''' head's own number is not a conflict, and passing 0 checks against all heads. On a conflict
	''' an error is shown and False is returned.
	''' </summary>
	Public Shared Function UniqueVertNummer(VertragNummer As String, ID_VertragKopf As Int32) As Boolean
		Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE NUMMER= '" & Replace(VertragNummer, "'", "''") & "' AND ID <> " & ID_VertragKopf)
		If dt.Rows.Count > 0 Then
			LanviVo.C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.TypError, "", "")
			Return (False)
		End If
		Return (True)
	End Function
	''' <summary>
	''' Rebuilds the head's certificate rows from the address. A head ID of 0 does nothing. An
	''' address of 0 only clears the rows. Otherwise the rows are deleted and refilled.
	''' </summary>
	Public Shared Sub UpdateAdrZertificate(ID_VertragKopf As Int32, ID_ADR As Int32)
		If ID_VertragKopf = 0 Then Return
		If ID_ADR = 0 Then
			DorlaVex.C_Data.ExecuteSQL("DELETE FROM VERTRAG_ZERT WHERE ID_VERTRAG_KOPF =0" & ID_VertragKopf)
			Return
		End If
		DorlaVex.C_Data.ExecuteSQL("DELETE FROM VERTRAG_ZERT WHERE ID_VERTRAG_KOPF =0" & ID_VertragKopf)
		' A certificate qualifies when it is not disallowed and its validity overlaps the head's
		' delivery period. A missing delivery date is replaced by the certificate's own date, so
		' that side always matches. A null DAT_BIS counts as open-ended.
		Dim zert As DataTable = DorlaVex.C_Data.Table("SELECT ADR_ZERT.ID , ISNULL(ADR_ZERT.PROZENT,0)  PROZENT " &
														" FROM ADR_ZERT" &
														" INNER JOIN VERTRAG_KOPF VK ON VK.ID = " & ID_VertragKopf &
														" WHERE ADR_ZERT.ID_ADR = " & ID_ADR & " AND ISNULL(ADR_ZERT.UNZULASSIG,0) = 0 AND ( (ADR_ZERT.DAT_VON <= ISNULL(VK.DATUM_LIEFER_BIS, ADR_ZERT.DAT_VON)) AND (ADR_ZERT.DAT_BIS >= ISNULL(VK.DATUM_LIEFER_VON, ADR_ZERT.DAT_BIS) or ADR_ZERT.DAT_BIS is null) )")
		If zert.Rows.Count > 0 Then
			For i As Integer = 0 To zert.Rows.Count - 1
				' PROZENT is formatted with the current culture, and replacing "," with "." turns
				' a value like "12,5" into the SQL literal 12.5.
				DorlaVex.C_Data.ExecuteSQL("INSERT INTO VERTRAG_ZERT (ID_VERTRAG_KOPF,ID_ADR_ZERT,PROZENT) " &
											 "VALUES (" & ID_VertragKopf & "," & zert.Rows(i).Item("ID") & "," & Replace(zert.Rows(i).Item("PROZENT").ToString(), ",", ".") & ")")

			Next
		End If
		zert = Nothing
	End Sub
	''' <summary>
	''' Copies address-dependent defaults onto the head: customer ID, payment terms, language and
	''' delivery type. Does nothing when ID_ADR is 0.
	''' </summary>
	Private Shared Sub UpdateVertagAdrData(ID_VertragKopf As Int32, ID_ADR As Int32)
		If ID_ADR = 0 Then Return
		' IST_AUSGANGSRECHNUNG = 1 on the head's category selects the address's debtor fields (and
		' the _VK delivery type). Otherwise the _KREDITOR fields (and _EK) are used. LANGUAGE is
		' always taken from the address.
		DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF " &
										"SET ID_ADR_KU = ADR.ID," &
										"ID_T_NETTOTAGE = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.ID_T_NETTOTAGE" &
										"    ELSE ADR.ID_T_NETTOTAGE_KREDITOR   " &
										"  END," &
										"SKONTO1 = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTO1" &
										" ELSE ADR.SKONTO1_KREDITOR" &
										" END," &
										"SKONTO2= CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTO2" &
										" ELSE ADR.SKONTO2_KREDITOR" &
										" END," &
										"NETTOTAGE= CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.NETTOTAGE" &
										" ELSE ADR.NETTOTAGE_KREDITOR" &
										" END," &
										"SKONTOTAGE1= CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTOTAGE1" &
										" ELSE ADR.SKONTOTAGE1_KREDITOR" &
										" END," &
										"SKONTOTAGE2= CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.SKONTOTAGE2" &
										" ELSE ADR.SKONTOTAGE2_KREDITOR" &
										" END," &
										"LANGUAGE=  ADR.LANGUAGE ," &
										"ID_T_LIEFERART = CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN ADR.ID_T_LIEFERART_VK" &
										" ELSE ADR.ID_T_LIEFERART_EK" &
										" END " &
										"FROM VERTRAG_KOPF" &
										" LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" &
										" LEFT JOIN ADR ON ADR.ID = " & ID_ADR &
										" WHERE VERTRAG_KOPF.ID = " & ID_VertragKopf)
	End Sub

	''' <summary>
	''' Copies the address's location into the head's place-of-fulfillment (_ES) columns and geo
	''' point, but only when the head's fulfillment type has TYP "ADR".
	''' </summary>
	Private Shared Sub UpdateaAdrErfullungsort(ID_VertragKopf As Int32, ID_ADR As Int32)
		' The one-row derived table KOPF drives the query, so the LEFT JOINs always return exactly
		' one row, even for a missing address or head. Rows(0) below is therefore always present.
		Dim erfullungsort As DataTable = DorlaVex.C_Data.Table("SELECT ADR.ID  ,ADR.PLZ,ADR.ORT,T_NATIONEN.ID AS ID_T_NATIONEN ,T_BUNDESLAND.ID AS ID_T_BUNDESLAND " &
		 " ,GEO_POSITION.GEO.STY As LATITUDE, GEO_POSITION.GEO.STX as LONGITUDE,GEO_POSITION.GEO.STSrid  AS SRID " &
		 " , T_ERFUELLUNGSORT_TYP.TYP , VERTRAG_KOPF.ID_GEO_POSITION_ES " &
		 " FROM (SELECT 0" & ID_ADR & " AS ID) KOPF LEFT JOIN ADR ON ADR.ID = KOPF.ID LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID" & " =0" & ID_VertragKopf &
		 " LEFT JOIN T_ERFUELLUNGSORT_TYP ON T_ERFUELLUNGSORT_TYP.ID = VERTRAG_KOPF.ID_T_ERFUELLUNGSORT_TYP " &
		 " Left Join T_NATIONEN ON T_NATIONEN.ID = ADR.ID_T_NATIONEN" &
		 " Left Join T_BUNDESLAND ON T_BUNDESLAND.ID = ADR.ID_T_BUNDESLAND" &
		 " Left Join GEO_POSITION ON GEO_POSITION.ID = ADR.ID_GEO_POSITION")
		If erfullungsort.Rows(0).Item("TYP").ToString() = "ADR" Then
			Dim tableName As String = "VERTRAG_KOPF"
			Dim strFieldId As String = "ID"
			Dim ID_User As String = ID_VertragKopf
			' Each value is passed as DBNull when the address has none, so missing address data
			' clears the head's field instead of keeping an old value.
			Dim varFieldValue(,) As Object = {{"ID_ADR_ES", If(IsDBNull(erfullungsort.Rows(0).Item("ID")), DBNull.Value, erfullungsort.Rows(0).Item("ID"))},
				{"PLZ_ES", If(IsDBNull(erfullungsort.Rows(0).Item("PLZ")), DBNull.Value, erfullungsort.Rows(0).Item("PLZ"))},
				{"ORT_ES", If(IsDBNull(erfullungsort.Rows(0).Item("ORT")), DBNull.Value, erfullungsort.Rows(0).Item("ORT"))},
				{"ID_T_NATIONEN_ES", If(IsDBNull(erfullungsort.Rows(0).Item("ID_T_NATIONEN")), DBNull.Value, erfullungsort.Rows(0).Item("ID_T_NATIONEN"))},
				{"ID_T_BUNDESLAND_ES", If(IsDBNull(erfullungsort.Rows(0).Item("ID_T_BUNDESLAND")), DBNull.Value, erfullungsort.Rows(0).Item("ID_T_BUNDESLAND"))}}
			C_Layout.ExecuteFormatSQL(tableName, strFieldId, ID_User, varFieldValue)
			ID_VertragKopf = ID_User
			' "0" & value makes a missing geo link "0". The comparisons with 0 below convert the
			' string implicitly, so "0123" counts as 123.
			Dim ID_GEO_POSITION_ES As String = "0" & erfullungsort.Rows(0).Item("ID_GEO_POSITION_ES").ToString()
			Dim pCoord As GalleZa.C_CoordWGS84 = CalneRio.C_Map.TransformCoordinateToWGS84(erfullungsort.Rows(0).Item("LATITUDE").ToString(), erfullungsort.Rows(0).Item("LONGITUDE").ToString(), erfullungsort.Rows(0).Item("SRID").ToString())
			' With valid coordinates, the head's existing point is updated, or a new one is
			' inserted and linked in the same batch via SCOPE_IDENTITY.
			If pCoord.IsValidWGS84 Then
				Dim pGeo As New GalleZa.C_GeoData(LanreTo.C_AppSettings.GetAppSettings(Of Int32)("STANDART_SRID"))
				Dim StrGetoSql = pGeo.GetSQL_Geometry_Point(New GalleZa.GeoPoint(pCoord.Latitude, pCoord.Longitude))
				If ID_GEO_POSITION_ES = 0 Then
					DorlaVex.C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " & " VALUES (" & LanviVo.C_SharedData.ID_User & "," &
										 LanviVo.C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & StrGetoSql & ") " &
										 "UPDATE VERTRAG_KOPF Set ID_GEO_POSITION_ES = (Select SCOPE_IDENTITY()) WHERE ID = " & ID_VertragKopf)
				Else
					DorlaVex.C_Data.ExecuteSQL("UPDATE GEO_POSITION Set  ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & " , " & " DATUM_ANDERUNG = GETDATE() , " & "  GEO = " & StrGetoSql & " WHERE ID =" & ID_GEO_POSITION_ES)
				End If
			ElseIf ID_GEO_POSITION_ES <> 0 Then
				' Without valid coordinates but with an existing point, the link is cleared before
				' the point is deleted, so the head never references a removed row.
				DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_GEO_POSITION_ES = NULL WHERE ID=0" & ID_VertragKopf)
				DorlaVex.C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID=0" & ID_GEO_POSITION_ES)
			End If
		End If
		erfullungsort = Nothing
	End Sub


	''' <summary>
	'''  Zustext befüllen
	''' </summary>
	''' <param name="rec">richEditControl</param>
	''' <param name="obj">Nullable Obj</param>
	''' <param name="bolView">bolView = Wenn Kurztext über RTF </param>
	Public Shared Sub FillZustexfRTF(ID As Integer, ByRef rec As RichEditControl, obj As Object, bolView As Boolean)
		' The control text is set from obj first, and RTF bytes then replace it when obj is not
		' DBNull. With bolView, each contract text block whose KURZ placeholder appears in the
		' document is replaced by its resolved text.
		rec.Text = obj.ToString()
		If Not IsDBNull(obj) Then
			Dim richStream As New System.IO.MemoryStream(CType(obj, Byte()))
			rec.Document.LoadDocument(richStream, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
		End If
		' Only blocks marked IST_VERTRAG are considered, and nothing is resolved for an empty
		' document.
		If rec.Text <> "" And bolView Then
			Dim dta As DataTable = C_Data.Table("SELECT KURZ,LANG,PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN WHERE ISNULL(IST_VERTRAG,0)=1")
			For i = 0 To dta.Rows.Count - 1
				If rec.Document.FindAll(dta.Rows(i).Item("KURZ").ToString(), SearchOptions.None).Length > 0 Then
					Dim PackageAufruf As String = dta.Rows(i).Item("PACKAGE_AUFRUF").ToString().Trim()
					' An empty PACKAGE_AUFRUF means the placeholder is replaced by the block's
					' LANG text. Otherwise the value is treated as a database function call.
					If PackageAufruf <> "" Then
						Dim procPacket As String = ""
						' Splits "name(args)" into the function name and the argument list without
						' parentheses: "F('A',x)" gives procPacket "F" and PackageAufruf "'A',x".
						' Without parentheses procPacket stays "", so the check below finds no
						' object.
						If InStr(PackageAufruf, "(") <> 0 And Right(PackageAufruf, 1) = ")" Then
							procPacket = Mid(PackageAufruf, 1, InStr(PackageAufruf, "(") - 1)
							PackageAufruf = Mid(PackageAufruf, (InStr(PackageAufruf, "(") + 1))
							PackageAufruf = Mid(PackageAufruf, 1, PackageAufruf.Length - 1)
						End If
						' The named object must exist and must not be a stored procedure, since it
						' is called as a scalar function in a SELECT. Otherwise the placeholder
						' becomes the "not defined" text.
						If C_Data.Table(" SELECT  COUNT(name)  FROM dbo.sysobjects " & " WHERE   id = OBJECT_ID(N'" & procPacket & "') " & " AND OBJECTPROPERTY(id, N'IsProcedure') = 0 ").Rows(0).Item(0) > 0 Then
							Dim strArrParams() As String = PackageAufruf.Split(",")
							Dim strParams As String = ""
							' Quoted arguments are passed on as string literals. Any unquoted
							' argument is replaced by the ID parameter. Example: "'A',x" becomes
							' "'A',42" for ID 42.
							For step0 = 0 To strArrParams.Length - 1
								PackageAufruf = strArrParams(step0).ToString().Trim()
								If Microsoft.VisualBasic.Left(PackageAufruf, 1) = "'" And Microsoft.VisualBasic.Right(PackageAufruf, 1) = "'" Then
									PackageAufruf = Mid(PackageAufruf, 2, PackageAufruf.Length - 2)
									strParams &= IIf(strParams = "", "", ",") & "'" & PackageAufruf & "'"
								Else
									strParams &= IIf(strParams = "", "", ",") & ID
								End If
							Next
							Try
								' The first cell of the SELECT result replaces the placeholder. A
								' failing call shows its message and inserts "Fehler!!!".
								PackageAufruf = C_Data.Table(" SELECT " & procPacket & "(" & strParams & ")").Rows(0).Item(0).ToString()
							Catch ex As Exception
								C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.TypError, "", "")
								PackageAufruf = "Fehler!!!"
							End Try
						Else
							PackageAufruf = "[Ergebnis ist nicht definiert$]"
						End If
					Else
						PackageAufruf = dta.Rows(i).Item("LANG").ToString()
					End If
					' ReplaceAll replaces every occurrence of the placeholder, not just the first.
					rec.Document.ReplaceAll(dta.Rows(i).Item("KURZ").ToString(), PackageAufruf, SearchOptions.None)
				End If
			Next
			dta = Nothing
		End If
	End Sub

	''' <summary>
	''' Returns the head fields available for input, each as a two-element array {localized caption,
	''' control name}. The captions are looked up by their numeric text keys from one LoadColString
	''' call.
	''' </summary>
	Public Shared Function Eingabe_Feld() As ArrayList
		Dim arrTxt As Collection = WfpLocCore.C_Loc.LoadColString(0, "762,763,764,122,118,767,768,769,770,771,772,773,774,775,776,777,778,779,780,781,782,120,1970,1971,1972,1973,2155,2156,2157,2158,2159,2160,2161,2149,2150,2182,91,3312,3973,4358,4359,4360,4361,4362,4363,4364,4365,4366,4367,4368,4369,4370,294,4572,4573,2209,3971,2093,4571,4744", "")

		Eingabe_Feld = New ArrayList
		Eingabe_Feld.Add({arrTxt.Item("2182"), "uctVertragNrExt"})
		Eingabe_Feld.Add({arrTxt.Item("4572"), "uctRahmenvertrag"})
		Eingabe_Feld.Add({arrTxt.Item("763"), "uchRechnungsart"})
		Eingabe_Feld.Add({arrTxt.Item("1970"), "uchHabart"})
		Eingabe_Feld.Add({arrTxt.Item("2155"), "uchErfullungsort"})
		Eingabe_Feld.Add({arrTxt.Item("122"), "ucnNettoTage"})
		Eingabe_Feld.Add({arrTxt.Item("118"), "ucnSkontoTage1"})
		Eingabe_Feld.Add({arrTxt.Item("120"), "ucnSkontoTage2"})
		Eingabe_Feld.Add({arrTxt.Item("1971"), "uchLieferart"})
		Eingabe_Feld.Add({arrTxt.Item("767"), "ucdDatumLieferVon"})
		Eingabe_Feld.Add({arrTxt.Item("768"), "ucdDatumLieferBis"})
		Eingabe_Feld.Add({arrTxt.Item("1972"), "uchAdrAnsprechKU"})
		Eingabe_Feld.Add({arrTxt.Item("1973"), "uchAdrAnsprechWB"})
		Eingabe_Feld.Add({arrTxt.Item("91"), "uchACLorg"})
		Eingabe_Feld.Add({arrTxt.Item("4573"), "uchEinheitTransport"})
		Eingabe_Feld.Add({arrTxt.Item("2209"), "uchTransportmittel"})
		Eingabe_Feld.Add({arrTxt.Item("3971"), "uchLager"})
		Eingabe_Feld.Add({arrTxt.Item("2093"), "uchAuftrag"})
		Eingabe_Feld.Add({arrTxt.Item("4571"), "uctHerkunftsland"})
		Eingabe_Feld.Add({arrTxt.Item("4744"), "uchFiskalvertretung"})
		Eingabe_Feld.Add({arrTxt.Item("781"), "ucrBemerkungExtern"})
		Eingabe_Feld.Add({arrTxt.Item("782"), "ucrBemerkungIntern"})
		Eingabe_Feld.Add({arrTxt.Item("3312"), "uchWahrung"})
		Eingabe_Feld.Add({arrTxt.Item("3973"), "ucnKurs"})

		Eingabe_Feld.Add({arrTxt.Item("294"), "uchLanguage"})
		Eingabe_Feld.Add({arrTxt.Item("769"), "ucdFreiDatum1"})
		Eingabe_Feld.Add({arrTxt.Item("770"), "ucdFreiDatum2"})
		Eingabe_Feld.Add({arrTxt.Item("771"), "ucdFreiDatum3"})
		Eingabe_Feld.Add({arrTxt.Item("4358"), "ucdFreiDatum4"})
		Eingabe_Feld.Add({arrTxt.Item("4359"), "ucdFreiDatum5"})
		Eingabe_Feld.Add({arrTxt.Item("772"), "uctFreiText1"})
		Eingabe_Feld.Add({arrTxt.Item("773"), "uctFreiText2"})
		Eingabe_Feld.Add({arrTxt.Item("774"), "uctFreiText3"})
		Eingabe_Feld.Add({arrTxt.Item("4360"), "uctFreiText4"})
		Eingabe_Feld.Add({arrTxt.Item("4361"), "uctFreiText5"})
		Eingabe_Feld.Add({arrTxt.Item("775"), "ucnFreiNum1"})
		Eingabe_Feld.Add({arrTxt.Item("776"), "ucnFreiNum2"})
		Eingabe_Feld.Add({arrTxt.Item("777"), "ucnFreiNum3"})
		Eingabe_Feld.Add({arrTxt.Item("4362"), "ucnFreiNum4"})
		Eingabe_Feld.Add({arrTxt.Item("4363"), "ucnFreiNum5"})
		Eingabe_Feld.Add({arrTxt.Item("778"), "uchRelTable1"})
		Eingabe_Feld.Add({arrTxt.Item("779"), "uchRelTable2"})
		Eingabe_Feld.Add({arrTxt.Item("780"), "uchRelTable3"})
		Eingabe_Feld.Add({arrTxt.Item("4364"), "uchRelTable4"})
		Eingabe_Feld.Add({arrTxt.Item("4365"), "uchRelTable5"})
		Eingabe_Feld.Add({arrTxt.Item("4366"), "uccFreiBit1"})
		Eingabe_Feld.Add({arrTxt.Item("4367"), "uccFreiBit2"})
		Eingabe_Feld.Add({arrTxt.Item("4368"), "uccFreiBit3"})
		Eingabe_Feld.Add({arrTxt.Item("4369"), "uccFreiBit4"})
		Eingabe_Feld.Add({arrTxt.Item("4370"), "uccFreiBit5"})

	End Function
	''' <summary>
	''' Same {caption, control name} pairs for the quantity editor's selectable fields.
	''' </summary>
	Public Shared Function Eingabe_Feld_Mengen() As ArrayList
		Dim arrTxt As Collection = WfpLocCore.C_Loc.LoadColString(0, "487,491,495,499,812,2181, 4428,5035", "")

		Eingabe_Feld_Mengen = New ArrayList
		Eingabe_Feld_Mengen.Add({arrTxt.Item("5035"), "ucrArtikelBeschreibung"})
		Eingabe_Feld_Mengen.Add({arrTxt.Item("487"), "uctHolzart"})

		Eingabe_Feld_Mengen.Add({arrTxt.Item("491"), "uctHolzsorte"})
		Eingabe_Feld_Mengen.Add({arrTxt.Item("495"), "uctGkl"})
		Eingabe_Feld_Mengen.Add({arrTxt.Item("499"), "uctStkl"})
		Eingabe_Feld_Mengen.Add({arrTxt.Item("812"), "ucnLaengeVon"})
		Eingabe_Feld_Mengen.Add({arrTxt.Item("4428"), "ucnLaengeBis"})
		Eingabe_Feld_Mengen.Add({arrTxt.Item("2181"), "uctAbfOrtName"})

	End Function
	''' <summary>
	''' Same {caption, control name} pairs for the price editor's selectable fields.
	''' </summary>
	Public Shared Function Eingabe_Feld_Preise() As ArrayList
		Dim arrTxt As Collection = WfpLocCore.C_Loc.LoadColString(0, "434, 487,491,495,499,812, 813, 1373, 1374, 2181, 2260, 3230, 4213, 4428,4585,4581,4582,4583,4584,5035", "")

		Eingabe_Feld_Preise = New ArrayList
		Eingabe_Feld_Preise.Add({arrTxt.Item("5035"), "ucrArtikelBeschreibung"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("487"), "uctHolzart"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("491"), "uctHolzsorte"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("495"), "uctGkl"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("499"), "uctStkl"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("812"), "ucnLaengeVon"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("4428"), "ucnLaengeBis"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("2181"), "uctAbfOrtName"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("4213"), "uchMwst"})

		Eingabe_Feld_Preise.Add({arrTxt.Item("2260"), "uccZuAbschlag"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("3230"), "uccNichtDrucken"})
		' These three captions are composed of two localized texts joined by a space.
		Eingabe_Feld_Preise.Add({arrTxt.Item("434") & " " & arrTxt.Item("813"), "ucdListendatumBis"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("1374") & " " & arrTxt.Item("813"), "ucdPolterdatumBis"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("1373") & " " & arrTxt.Item("813"), "ucdLosdatumBis"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("4585"), "uctFreitext1"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("4581"), "ucnZopfMin"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("4582"), "ucnZopfMax"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("4583"), "ucnStockMax"})
		Eingabe_Feld_Preise.Add({arrTxt.Item("4584"), "ucnUbermass"})

	End Function
#Region "Vertrag Nummer"
	''' <summary>
	''' Checks the default numbering setting (STANDART = 1) for an address category. ValueLock is
	''' set ByRef to True when numbers are generated automatically, meaning MANUELL is not set.
	''' Returns False with an error when there is no setting, or when automatic numbering has no
	''' FORMATNR.
	''' </summary>
	Public Shared Function CheckGenVertragNummer(ID_T_AdrKat As Int32, ByRef ValueLock As Boolean) As Boolean

		Dim strSql = "SELECT FORMATNR,MANUELL FROM EINST_VERTRAGNR WHERE STANDART = 1 And ID_T_KAT_ADRESS=0" & ID_T_AdrKat
		Dim arrTxt As Collection = WfpLocCore.C_Loc.LoadColString(0, "1128,602", "")
		Dim dt As DataTable = DorlaVex.C_Data.Table(strSql)
		If dt.Rows.Count = 0 Then
			LanviVo.C_MssgBox.Meldung("FE-G1-33{" & arrTxt("602") & "}", ucMssgBoxTyp.TypError, "", "")
			Return (False)
		Else
			' A DBNull MANUELL counts as False, so the number is treated as automatic (locked).
			ValueLock = Not CType(If(IsDBNull(dt.Rows(0).Item("MANUELL")), False, dt.Rows(0).Item("MANUELL")), Boolean)
			If ValueLock And (dt.Rows(0).Item("FORMATNR").ToString() = "") Then
				C_MssgBox.Meldung("FE-G1-33{" & arrTxt("602") & "}", ucMssgBoxTyp.TypError, "", "")
				Return (False)
			End If
		End If
		dt = Nothing
		Return (True)
	End Function
	''' <summary>
	''' Produces and stores the head's contract number and returns it, or returns "" on any failure
	''' or cancel. Automatic formats are reserved and written directly. Manual formats are suggested
	''' and, with bolInBackground, confirmed by the user in an input box.
	''' </summary>
	Public Shared Function GenerateName(ID_Kopf As Int32, bolInBackground As Boolean, ByRef ValueLock As Boolean) As String

		Dim strNum As String = ""
		Dim sqlUp As String = ""
		Dim arrTxt As Collection = WfpLocCore.C_Loc.LoadColString(0, "1128,696", "")
		Dim ID_T_AdrKat As Int32 = DorlaVex.C_Data.Table("SELECT ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE ID = " & ID_Kopf).Rows(0).Item(0)
		If Not CheckGenVertragNummer(ID_T_AdrKat, ValueLock) Then Return ("")
		' GenVertragName only builds the candidate and the counter SQL. Nothing is saved until the
		' candidate is known to be free, so a rejected number does not consume a counter value.
		strNum = GenVertragName(ID_Kopf, sqlUp)
		If strNum = "ERR" Then Return ("")
		Dim strNew As String = strNum
		If ValueLock Then
			If (strNum = "") Then
				C_MssgBox.ucMssgBox("Format Vertrag Nr. existiert nicht.$", ucMssgBoxTyp.TypError, "", "")
				Return ("")
			ElseIf (DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_KOPF WHERE NUMMER= '" & Replace(strNum, "'", "''") & "'").Rows.Count = 0) Then
				If strNew = strNum Then DorlaVex.C_Data.ExecuteSQL(sqlUp)
				DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET NUMMER = '" & Replace(strNum, "'", "''") & "' WHERE ID = " & ID_Kopf)
				Return (strNum)
			Else
				Return ("")
			End If
		Else
			' For manual numbering the generated value is only a suggestion. The input box repeats
			' until UniqueVertNummer accepts the entry, and cancelling or clearing it returns "".
			If bolInBackground Then
				Using myForm As New F_InputBox
					Do
						If myForm.Run("", arrTxt.Item("696"), strNum, "FILENAME", 50) = False Then Return ("")
						If strNum = "" Then Return ("")
					Loop Until UniqueVertNummer(strNum, 0)
					DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET NUMMER = '" & Replace(strNum, "'", "''") & "' WHERE ID = " & ID_Kopf)
				End Using
			End If
			' Without bolInBackground the suggestion is returned but not written to the head.
			Return (strNum)
		End If

	End Function
	''' <summary>
	''' Builds the next number for the head's default format and returns the SQL that records the
	''' used counter in sqlUpd without running it. Returns "ERR" when a fixed-width counter runs
	''' out, and "" when the format has no counter token.
	''' </summary>
	Private Shared Function GenVertragName(ID_Kopf As Int32, ByRef sqlUpd As String) As String
		sqlUpd = ""
		Dim vertDat As Date
		Dim vertraNumRef As String
		Dim vertFormat As String
		Dim numformatRef As Int32
		Dim A As Integer
		Dim B As Integer
		Dim C As Integer
		Dim D As Integer
		Dim E As Integer
		Dim F As Integer
		Dim G As Integer
		Dim h As Integer
		Dim i As Integer
		Dim J As Integer
		Dim K As Integer
		Dim l As Integer
		Dim M As Integer
		Dim N As Integer


		Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.DATUM, ACL.VERM_BEZEICH, EINST_VERTRAGNR.FORMATNR, VERTRAG_KOPF.ID_T_KAT_ADRESS, EINST_VERTRAGNR.ID AS ID_EINST_VERTRAGNR" &
													   " FROM VERTRAG_KOPF" &
													   " INNER JOIN EINST_VERTRAGNR ON EINST_VERTRAGNR.ID_T_KAT_ADRESS = VERTRAG_KOPF.ID_T_KAT_ADRESS AND EINST_VERTRAGNR.STANDART = 1" &
													   " LEFT JOIN ACL ON ACL.ID = VERTRAG_KOPF.ID_ACL WHERE VERTRAG_KOPF.ID = " & ID_Kopf)
		vertDat = dt.Rows(0).Item("DATUM")
		vertraNumRef = dt.Rows(0).Item("FORMATNR").ToString()
		vertFormat = dt.Rows(0).Item("VERM_BEZEICH").ToString()
		numformatRef = CType("0" & dt.Rows(0).Item("ID_EINST_VERTRAGNR").ToString(), Int32)
		dt = Nothing

		' Uppercase tokens use the head's DATUM and lowercase tokens use today. "YY" is looked for
		' only when "YYYY" is absent (likewise "yy"), so the "YY" inside "YYYY" is not matched
		' twice.
		A = InStr(vertraNumRef, "YYYY")
		B = IIf(A = 0, InStr(vertraNumRef, "YY"), 0)
		C = InStr(vertraNumRef, "yyyy")
		D = IIf(C = 0, InStr(vertraNumRef, "yy"), 0)
		E = InStr(vertraNumRef, "MM")
		F = InStr(vertraNumRef, "mm")
		G = InStr(vertraNumRef, "DD")
		h = InStr(vertraNumRef, "dd")

		' Positions are found before any replacement. This works because each token is replaced by
		' text of the same length (four-digit year for YYYY, two digits for YY, MM and DD), so
		' later positions do not move.
		If A <> 0 Then vertraNumRef = Left(vertraNumRef, A - 1) & vertDat.Year & Mid(vertraNumRef, A + 4)
		If B <> 0 Then vertraNumRef = Left(vertraNumRef, B - 1) & Right(vertDat.Year.ToString(), 2) & Mid(vertraNumRef, B + 2)
		If C <> 0 Then vertraNumRef = Left(vertraNumRef, C - 1) & Today.Year & Mid(vertraNumRef, C + 4)
		If D <> 0 Then vertraNumRef = Left(vertraNumRef, D - 1) & Right(Today.Year.ToString(), 2) & Mid(vertraNumRef, D + 2)
		If E <> 0 Then vertraNumRef = Left(vertraNumRef, E - 1) & Right("00" & vertDat.Month.ToString(), 2) & Mid(vertraNumRef, E + 2)
		If F <> 0 Then vertraNumRef = Left(vertraNumRef, (F - 1)) & Right("00" & Today.Month.ToString(), 2) & Mid(vertraNumRef, F + 2)
		If G <> 0 Then vertraNumRef = Left(vertraNumRef, (G - 1)) & Right("00" & vertDat.Day.ToString(), 2) & Mid(vertraNumRef, G + 2)
		If h <> 0 Then vertraNumRef = Left(vertraNumRef, (h - 1)) & Right("00" & Today.Day.ToString(), 2) & Mid(vertraNumRef, h + 2)
		' "ACL" is searched after the date replacements and replaced by the ACL's VERM_BEZEICH,
		' which can change the length, so the counter tokens are searched only afterwards.
		i = InStr(vertraNumRef, "ACL")
		If i <> 0 Then vertraNumRef = Left(vertraNumRef, (i - 1)) & vertFormat & Mid(vertraNumRef, i + 3)

		J = InStr(vertraNumRef, "NUM")
		' A run of consecutive X starting at the first X sets the fixed counter width, from K to l
		' inclusive. Example: "V-XXXX" gives K = 3, l = 6, width 4. l stays -1 when there is no X.
		K = InStr(vertraNumRef, "X")
		l = -1
		If K <> 0 Then
			For In_ = K To Len(vertraNumRef)
				If Mid(vertraNumRef, In_, 1) <> "X" Then Exit For
				l = In_
			Next
		End If
		M = 0
		' The last counter is the highest LAST_NUMMER among all default settings sharing this
		' FORMATNR, restricted to the same period key values for the tokens in use. Settings with
		' the same format therefore share one sequence.
		Dim Sql As String = "SELECT MAX(EINST_VERTRAGNR_NUM.LAST_NUMMER) AS LAST_NUMMER" &
								 " FROM EINST_VERTRAGNR" &
								 " INNER JOIN EINST_VERTRAGNR_NUM ON EINST_VERTRAGNR_NUM.ID_EINST_VERTRAGNR = EINST_VERTRAGNR.ID" &
								 " INNER JOIN EINST_VERTRAGNR A ON EINST_VERTRAGNR.FORMATNR = A.FORMATNR AND A.ID = " & numformatRef &
								 " WHERE EINST_VERTRAGNR.STANDART = 1" & IIf(A = 0, "", " AND EINST_VERTRAGNR_NUM.B_YYYY = " & vertDat.Year) &
								 IIf(B = 0, "", " AND EINST_VERTRAGNR_NUM.B_YY = " & Right(vertDat.Year.ToString(), 2)) &
								  IIf(C = 0, "", " AND EINST_VERTRAGNR_NUM.S_YYYY = " & Today.Year) &
								  IIf(D = 0, "", " AND EINST_VERTRAGNR_NUM.S_YY = " & Right(Today.Year.ToString(), 2)) &
								  IIf(E = 0, "", " AND EINST_VERTRAGNR_NUM.B_MM = " & vertDat.Month.ToString()) &
								  IIf(F = 0, "", " AND EINST_VERTRAGNR_NUM.S_MM = " & Today.Month.ToString()) &
								  IIf(G = 0, "", " AND EINST_VERTRAGNR_NUM.B_DD = " & vertDat.Day.ToString()) &
								  IIf(h = 0, "", " AND EINST_VERTRAGNR_NUM.S_DD = " & Today.Day.ToString()) &
								  IIf(i = 0, "", " AND EINST_VERTRAGNR_NUM.ACL = '" & vertFormat & "'")

		dt = DorlaVex.C_Data.Table(Sql)
		If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("LAST_NUMMER")) Then M = dt.Rows(0).Item("LAST_NUMMER")
		dt = Nothing

		' N is this setting's own counter row for the current period key. 0 means none exists yet,
		' and an INSERT is prepared instead of an UPDATE.
		Sql = "SELECT ID FROM EINST_VERTRAGNR_NUM WHERE ID_EINST_VERTRAGNR = " & numformatRef & IIf(A = 0, "", " AND B_YYYY = " & vertDat.Year) &
				  IIf(B = 0, "", " AND B_YY = " & Right(vertDat.Year.ToString(), 2)) &
			   IIf(C = 0, "", " AND S_YYYY = " & Today.Year) &
			   IIf(D = 0, "", " AND S_YY = " & Right(Today.Year.ToString(), 2)) &
			   IIf(E = 0, "", " AND B_MM = " & vertDat.Month.ToString()) &
			   IIf(F = 0, "", " AND S_MM = " & Today.Month.ToString()) &
			   IIf(G = 0, "", " AND B_DD = " & vertDat.Day.ToString()) &
			   IIf(h = 0, "", " AND S_DD = " & Today.Day.ToString()) &
			   IIf(i = 0, "", " AND ACL = '" & vertFormat & "'")


		N = 0
		dt = DorlaVex.C_Data.Table(Sql)
		If dt.Rows.Count > 0 Then N = dt.Rows(0).Item("ID")
		dt = Nothing

		Dim NewStrNum As String = ""
		' Increments until the number is not used by any head whose category's default format is
		' the same. Gaps left by existing numbers are skipped.
		Do
			M += 1
			If l <> -1 Then
				' Overflow check for the fixed width: when the last width digits of M are all
				' zero, the counter wrapped. Example: width 3 with M = 1000 gives "000", so an
				' error is shown and "ERR" is returned.
				If (Right(M.ToString(), (l - K + 1)) = StrDup((l - K + 1), "0")) Then
					LanviVo.C_MssgBox.Meldung("FE-RE-16", ucMssgBoxTyp.TypError, "", "")
					Return ("ERR")
				End If
				' Zero-pads M to the X width: width 3 with M = 42 gives "042".
				NewStrNum = Left(vertraNumRef, K - 1) & Right(StrDup(l - K + 1, "0") & M, l - K + 1) & Mid(vertraNumRef, l + 1)
			ElseIf J <> 0 Then

				' "NUM" is replaced by M without padding, for example 42 gives "42".
				NewStrNum = Left(vertraNumRef, J - 1) & M & Mid(vertraNumRef, J + 3)
			Else
				' With neither X nor NUM there is no counter. The loop ends with NewStrNum = "",
				' which GenerateName reports as a missing format.
				Exit Do
			End If
		Loop While (DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.ID FROM VERTRAG_KOPF INNER JOIN EINST_VERTRAGNR A ON A.ID = " & numformatRef & " INNER JOIN EINST_VERTRAGNR ON EINST_VERTRAGNR.ID_T_KAT_ADRESS = VERTRAG_KOPF.ID_T_KAT_ADRESS AND EINST_VERTRAGNR.STANDART = 1 AND EINST_VERTRAGNR.FORMATNR = A.FORMATNR WHERE VERTRAG_KOPF.NUMMER = '" & NewStrNum & "'").Rows.Count <> 0)
		' Wenn kein Eintrag gefunden wurde wird ein neuer erstellt,ansonsten wird die letzte Nummer aktualisiert
		If N = 0 Then
			' The new counter row stores M and the period values of the tokens in use, with NULL
			' for unused ones, so the MAX lookup above finds it for the same period next time.
			sqlUpd = "INSERT INTO EINST_VERTRAGNR_NUM (ID_EINST_VERTRAGNR,LAST_NUMMER,B_YYYY,B_YY,S_YYYY,S_YY,B_MM,S_MM,B_DD,S_DD,ACL) " &
					  "VALUES (" & numformatRef & "," & M & "," & IIf(A = 0, "NULL", vertDat.Year) & "," &
								   IIf(B = 0, "NULL", Right(vertDat.Year.ToString(), 2)) & "," &
								   IIf(C = 0, "NULL", Today.Year) & "," &
								   IIf(D = 0, "NULL", Right(Today.Year.ToString(), 2)) & "," &
								   IIf(E = 0, "NULL", vertDat.Month.ToString()) & "," &
								   IIf(F = 0, "NULL", Today.Month.ToString()) & "," &
								   IIf(G = 0, "NULL", vertDat.Day.ToString()) & "," &
								   IIf(h = 0, "NULL", Today.Day.ToString()) & "," &
								   IIf(i = 0, "NULL", "'" & vertFormat & "'") & ")"
		Else

			sqlUpd = "UPDATE EINST_VERTRAGNR_NUM SET LAST_NUMMER = " & M &
						 " WHERE ID = " & N

		End If
		' sqlUpd is left for the caller to run once the number is accepted.
		Return (NewStrNum)
	End Function

#End Region
#Region "QuickSelection"

	''' <summary>
	''' Overload for callers that only need the yes/no answer. The parsed values are discarded.
	''' </summary>
	Public Shared Function IsQuickSelection(arr As String()) As Boolean
		Dim strHa As String = ""
		Dim strHs As String = ""
		Dim strGKL As String = ""
		Dim strSTKL As String = ""
		Dim strLangeVon As String = ""
		Dim strLangeBis As String = ""
		Dim strAbfOrt As String = ""
		Dim strListendatumBis As String = ""
		Dim strPolterdatumBis As String = ""
		Dim strLosdatumBis As String = ""
		Return IsQuickSelection(arr, strHa, strHs, strGKL, strSTKL, strLangeVon, strLangeBis, strAbfOrt, strListendatumBis, strPolterdatumBis, strLosdatumBis)
	End Function
	''' <summary>
	''' Each non-blank entry must have exactly three "|"-separated parts and one of the known code
	''' pairs in its first two parts. Each match fills the corresponding output with the third part
	''' via StrRem. An empty array returns True.
	''' </summary>
	Public Shared Function IsQuickSelection(arr As String(), ByRef strHa As String, ByRef strHs As String, ByRef strGKL As String, ByRef strSTKL As String, ByRef strLangeVon As String, ByRef strLangeBis As String, ByRef strAbfOrt As String, ByRef strListendatumBis As String, ByRef strPolterdatumBis As String, ByRef strLosdatumBis As String) As Boolean
		''' <summary>IsQuickSelection</summary>
		''' <param name="arr">array</param>
		''' <returns>true -> array hat das Format von "57|8|Kunde 1,Kunde 2, .. und Kunde 4|| ..."</returns>

		Dim bolIsQuick As Boolean = True
		For I As Integer = 0 To UBound(arr)
			If Trim(arr(I)) <> "" Then
				Dim arr1Type() As String = Split(arr(I), "|")
				Dim bolQuickSel As Boolean = True
				If UBound(arr1Type) = 2 Then
					If arr1Type(0) = "57" And arr1Type(1) = "8" Then
						strHa = StrRem(arr(I))
					ElseIf arr1Type(0) = "59" And arr1Type(1) = "8" Then
						strHs = StrRem(arr(I))
					ElseIf arr1Type(0) = "60" And arr1Type(1) = "8" Then
						strGKL = StrRem(arr(I))
					ElseIf arr1Type(0) = "62" And arr1Type(1) = "8" Then
						strSTKL = StrRem(arr(I))
					ElseIf arr1Type(0) = "64" And arr1Type(1) = "4" Then
						strLangeVon = StrRem(arr(I))
					ElseIf arr1Type(0) = "64" And arr1Type(1) = "5" Then
						strLangeBis = StrRem(arr(I))
					ElseIf CDbl(arr1Type(0)) = HABLos_ID_Gen("uctAbfOrtName") And arr1Type(1) = "8" Then
						strAbfOrt = StrRem(arr(I))
					ElseIf arr1Type(0) = "388" And arr1Type(1) = "8" Then
						strAbfOrt = StrRem(arr(I))
					ElseIf arr1Type(0) = "12" And arr1Type(1) = "5" Then

						strListendatumBis = StrRem(arr(I))
					ElseIf arr1Type(0) = "211" And arr1Type(1) = "5" Then
						strPolterdatumBis = StrRem(arr(I))
					ElseIf arr1Type(0) = "210" And arr1Type(1) = "5" Then
						strLosdatumBis = StrRem(arr(I))
					Else
						bolQuickSel = False
					End If
				Else
					bolQuickSel = False
				End If

				' On the first unknown entry every output is cleared and the scan stops, so the
				' outputs are never partly filled.
				If Not bolQuickSel Then
					bolIsQuick = False
					strHa = ""
					strHs = ""
					strGKL = ""
					strSTKL = ""
					strLangeVon = ""
					strLangeBis = ""
					strAbfOrt = ""
					strListendatumBis = ""
					strPolterdatumBis = ""
					strLosdatumBis = ""
					Exit For
				End If
			End If
		Next
		Return bolIsQuick
	End Function
	''' <summary>
	''' Parses a period text into Jahr and Monat by period type (2 year only, 3 and 5 two-digit
	''' number then year from position 4, 4 digit at position 2, 6 two digits at position 3 and year
	''' from position 6). Returns the digits of Period, Jahr and Monat joined into one integer.
	''' </summary>
	Public Shared Function Conv_Monat_Jahr(Period As Integer, txt As String, ByRef Jahr As Integer, ByRef Monat As Integer) As Integer

		Select Case Period
			Case 1
				Jahr = 0
				Monat = 0
			Case 2
				Jahr = CInt(txt)
				Monat = 0
			Case 3
				Jahr = CInt(Mid(txt, 4))
				Monat = CInt(Left(txt, 2))
			Case 4
				Jahr = CInt(Mid(txt, 4))
				Monat = CInt(Mid(txt, 2, 1))
			Case 5
				Jahr = CInt(Mid(txt, 4))
				Monat = CInt(Left(txt, 2))
			Case 6
				Jahr = CInt(Mid(txt, 6))
				Monat = CInt(Mid(txt, 3, 2))
		End Select
		' Example: Period 1 gives "1" & "0" & "0", so 100. Period 2 with txt "12" gives "2" & "12"
		' & "0", so 2120.
		Return CInt(Period & Jahr & Monat)

	End Function
	''' <summary>
	''' Inverse of Conv_Monat_Jahr's parsing: "Gesamt", the year, "MM/year", "Q&lt;n&gt;/year" or
	''' "KW&lt;nn&gt;/year". Unknown types give "".
	''' </summary>
	Public Shared Function Conv_Monat_Jahr_To_Txt(Period As Integer, Jahr As Integer, Monat As Integer) As String
		Select Case Period
			Case 1
				Conv_Monat_Jahr_To_Txt = "Gesamt"
			Case 2
				Conv_Monat_Jahr_To_Txt = Jahr

			Case 3
				Conv_Monat_Jahr_To_Txt = c_format.to_string(Monat, "00") & "/" & Jahr
			Case 4
				Conv_Monat_Jahr_To_Txt = "Q" & Monat & "/" & Jahr
			Case 5
				Conv_Monat_Jahr_To_Txt = c_format.to_string(Monat, "00") & "/" & Jahr
			Case 6
				Conv_Monat_Jahr_To_Txt = "KW" & c_format.to_string(Monat, "00") & "/" & Jahr
			Case Else
				Conv_Monat_Jahr_To_Txt = ""
		End Select
	End Function

	''' <summary>
	''' Returns one of two codes for "uctAbfOrtName", depending on whether the default HAB_LOS model
	''' lists that control, and 0 for any other control.
	''' </summary>
	Public Shared Function HABLos_ID_Gen(ucCtrl As String) As Integer
		Dim blnHabLos As Boolean = False
		' Wrapping both sides in ";" matches whole entries only: MODEL "a;uctAbfOrtName;b"
		' matches, "uctAbfOrtNameX" would not.
		Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT TOP 1 CHARINDEX(';" & ucCtrl & ";',';'+MODEL+';') AS WPOS FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
		blnHabLos = (dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item(0)) AndAlso dt.Rows(0).Item(0) <> 0)
		dt = Nothing
		Select Case ucCtrl
			Case "uctAbfOrtName"
				If blnHabLos Then
					HABLos_ID_Gen = 264
				Else
					HABLos_ID_Gen = 263
				End If
			Case Else
				HABLos_ID_Gen = 0

		End Select
	End Function

	Private Shared Function StrRem(value As String) As String
		''' <summary>Schneid niederaussagekräftige Information aus liste von erg</summary>
		''' <param name="value">Aus Drilldown Liste oder Quick selection</param>
		''' <returns>get from after second occurens of '|' to end
		''' aus 870|8|832,687|656 getten 832,687|656
		''' </returns>
		Dim f As String()
		f = Split(value, "|")
		' Any value that does not have exactly three parts is returned unchanged. Commas in the
		' third part get a following space for display.
		If UBound(f) = 2 Then
			value = f(2).Replace(",", ", ")
		End If
		Return value
	End Function
#End Region

#Region "Report Selection Texts"
	''' <summary>
	''' Builds a table of readable selection texts for every quantity and price row of the given
	''' heads. Selection codes are translated with the "RECH_HDS" module configuration in pLanguage.
	''' Rows with an empty SELEKTION_NG are skipped.
	''' </summary>
	Public Shared Function GenTableSelectionTexts(Vertrag_IDs As String, pLanguage As String) As DataTable
		Dim pModuleConfig As CalbeTra.ModuleConfig = C_Gen.FillModuleColumns("RECH_HDS", pLanguage)
		Dim pTable As New DataTable
		pTable.Columns.Add("ID", GetType(Int32))
		pTable.Columns.Add("TYP", GetType(String))
		pTable.Columns.Add("SELEKTION_NG", GetType(String))
		pTable.Columns.Add("SELEKTION_TEXT", GetType(String))

		' Each ";"-separated selection part becomes one text line via C_Sel.KonvToText, and a row
		' is added with the item ID, the source table name, the raw selection and the combined
		' text.
		Dim AddToTable = Sub(IdItem As Int32, strTyp As String, strSelection As String)

							 Dim strText As String = ""
							 If strSelection <> "" Then
								 Dim arrSel = Split(strSelection, ";")
								 For ii As Integer = 0 To UBound(arrSel)
									 strText &= C_Sel.KonvToText(arrSel(ii), pModuleConfig) & Environment.NewLine
								 Next
								 Dim row As DataRow = pTable.NewRow
								 row.Item("ID") = IdItem
								 row.Item("TYP") = strTyp
								 row.Item("SELEKTION_NG") = strSelection
								 row.Item("SELEKTION_TEXT") = strText
								 pTable.Rows.Add(row)
							 End If


						 End Sub

		' IdList normalizes the IDs, and the leading "0" inside IN keeps the SQL valid: "5,12"
		' gives "in (05,12)", and an empty list gives "in (0)", which matches no row.
		Dim strIdList As String = IdList(Vertrag_IDs)
		Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID, SELEKTION_NG FROM VERTRAG_MENGEN WHERE ID_VERTRAG in (0" & strIdList & ")")
		For i As Integer = 0 To dt.Rows.Count - 1
			AddToTable(CType(dt.Rows(i).Item("ID").ToString(), Int32), "VERTRAG_MENGEN", dt.Rows(i).Item("SELEKTION_NG").ToString())
		Next
		dt = Nothing
		dt = DorlaVex.C_Data.Table("SELECT ID, SELEKTION_NG FROM VERTRAG_PREIS WHERE ID_VERTRAG in (0" & strIdList & ")")
		For i As Integer = 0 To dt.Rows.Count - 1
			AddToTable(CType(dt.Rows(i).Item("ID").ToString(), Int32), "VERTRAG_PREIS", dt.Rows(i).Item("SELEKTION_NG").ToString())
		Next
		dt = Nothing
		Return pTable
	End Function

#End Region

	''' <summary>
	''' Fills the head's two default additional texts (slots 1 and 2) from the text the c_verm query
	''' returns for the head's address category. A slot stays unchanged when no text is found.
	''' </summary>
	Private Shared Sub UpdateDefaultZusText(pIdVertragKopf As Int32)
		Dim ID_T_KAT_ADRESS As Int32 = 0
		Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE ID=0" & pIdVertragKopf)
		If dt.Rows.Count > 0 Then
			' "0" & value converts a DBNull category to 0 through the string "0".
			ID_T_KAT_ADRESS = "0" & dt.Rows(0).Item("ID_T_KAT_ADRESS")
		End If
		dt = Nothing
		For Step0 = 1 To 2
			Dim dtZustText As DataTable = DorlaVex.C_Data.Table(c_verm.SQL_ZustexfRTF(Step0, True, "VERTRAG_KOPF", pIdVertragKopf, ID_T_KAT_ADRESS))
			If dtZustText.Rows.Count > 0 Then
				' Copies both the rich text and the text's ID into the numbered columns, for
				' example ZUS_TEXT_RTF1 and ID_T_ZUSTEXTE1 for slot 1.
				DorlaVex.C_Data.ExecuteSQL(" UPDATE VERTRAG_KOPF SET ZUS_TEXT_RTF" & Step0 & " = T_ZUSTEXTE.ZUSTEXT_RICH,ID_T_ZUSTEXTE" & Step0 & " = T_ZUSTEXTE.ID " &
						   "FROM VERTRAG_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = " & dtZustText.Rows(0).Item("ID") &
							" WHERE VERTRAG_KOPF.ID=0" & pIdVertragKopf)
			End If
			dtZustText = Nothing
		Next
	End Sub


End Class
